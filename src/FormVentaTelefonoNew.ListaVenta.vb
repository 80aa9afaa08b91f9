' Runs the sale list of the phone-order form: adding substitute child rows to the order table,
' moving through and editing grid rows, changing quantities, removing products, and resetting the
' whole form. Quantity edits go through PrecioTotalArticulo, which either rewrites the quantity
' and line total or hands off to EliminaProductoLista, and then calls CalcularTotalVenta so the
' sale total follows each change. Limpiar is the shared reset behind the clear and pending-sales
' buttons: it stops the timers, empties ventas.VentaTable, reloads the combos from the database
' and starts the timers again. Form-level state such as promocion, id_padre, id_producto_cambio
' and ArregloIdArticulo is reset both in Limpiar and in btnPagar_Click. The methods here that
' query the database or edit grid rows catch exceptions and pass the message to cnx.Log instead of
' rethrowing.
Imports WindowsApplication1.ModuloVariablesGlobales
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits Form

    ''' <summary>
    ''' Looks up the change entry that links id_articulo to the parent composite id_padre and
    ''' appends it to VentaTable as a "hijoCambio" row. It then rebinds the grid through a sorted
    ''' view and rebuilds ArregloIdArticulo. If no active entry matches, nothing is added, but the
    ''' grid is still rebound and the id list is still rebuilt.
    ''' </summary>
    Private Sub AgregaCompuestoCambio(ByVal id_articulo As Integer, id_padre As Integer, Optional ByVal id_promo As String = "")

        Try

            Dim dtv As DataView

            ' Both the change entry and the article must have status 1. The ticket description is
            ' used when present and NOMBRE otherwise. Both ids are placed in the SQL text as
            ' quoted literals.
            Dim dr As MySqlDataReader = cnx.consulta(" SELECT cdc.CANTIDAD, cdc.ID_ARTICULO as art_cambiar, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, cd.ID_ARTICULOCOMPUESTO as id_depende, cd.id_articulo as id_cambio " &
" FROM compuestodetallecambio cdc " &
" INNER JOIN compuestodetalle cd ON (cdc.ID_COMPUESTODETALLE=cd.id_compuestodetalle) " &
" INNER JOIN articulo a ON (cdc.ID_ARTICULO=a.id_articulo) " &
" WHERE cdc.status=1 AND a.status=1 and cdc.ID_ARTICULO='" & id_articulo & "' AND cd.ID_ARTICULOCOMPUESTO='" & id_padre & "';")

            ' Only the first row of the reader is used, so each call adds at most one child row.
            If dr.HasRows Then
                dr.Read()
                With ventas.VentaTable.Rows
                    ' CANTIDAD fills two fields of the new row, and the two numeric fields after
                    ' the name start at zero. The row also stores the parent composite id as
                    ' id_depende and the detail article as id_cambio. The Boolean promocion is
                    ' stored as 1 when True and 0 when False, next to the promo id passed in.
                    .Add(Nothing, dr(0), dr.GetValue(1), dr.GetValue(2), 0, 0, "hijoCambio", dr.GetValue(3), dr.GetValue(4), dr(0), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing)
                End With
            End If
            dr.Close()

            ' A fresh DataView is built on every call, so each new row is placed into the sort
            ' order straight away.
            dtv = New DataView(ventas.VentaTable)
            ' Rows that share the same id_depende sit together, ordered by promo inside each
            ' group. This keeps a substitute row next to the other rows of its composite.
            dtv.Sort = "id_depende ASC, promo asc"
            DataGridVenta.DataSource = dtv

            ' The id list is rebuilt from the grid after each insertion so that it matches what is
            ' currently shown.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
            sbOcultarColumnasGrid()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AgregaCompuestoCambio()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaCompuestoCambio()")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the family-button page back by one and redraws it from the new Recorrer value.
    ''' </summary>
    Private Sub btnRecorrerIzq_Click(sender As Object, e As EventArgs)
        Recorrer = Recorrer - 1
        MostrarBotonesFamilia(Recorrer)
    End Sub

    ''' <summary>
    ''' Moves the family-button page forward by one and redraws it from the new Recorrer value.
    ''' </summary>
    Private Sub btnRecorrerDer_Click(sender As Object, e As EventArgs)
        Recorrer = Recorrer + 1
        MostrarBotonesFamilia(Recorrer)
    End Sub

    ''' <summary>
    ''' When the sale has rows, the user must confirm before the sale is closed, and answering No
    ''' leaves the form open. When there are no rows, the form closes without asking. The empty-sale
    ''' branch also stops the three timers before closing.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Try

            If DataGridVenta.RowCount > 0 Then
                If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    funciones.cerrarVentaTelefono()
                    funciones.LiberarControles(Me)
                    ' The child controls are released and removed before Close, so the form closes
                    ' with no controls left on it.
                    Me.Controls.Clear()
                    Me.Close()
                End If
            Else

                funciones.cerrarVentaTelefono()
                TimerCreaPendientes.Stop()
                TimerMoverPanel.Stop()
                timerPendientes.Stop()
                funciones.LiberarControles(Me)
                Me.Controls.Clear()
                Me.Close()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnSalir_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the final payment panel. Promo and change state is reset so that later article
    ''' picks are not attached to an earlier promo or parent. The configuration value then decides
    ''' whether the customer data group can be edited.
    ''' </summary>
    Private Sub btnPagar_Click(sender As Object, e As EventArgs) Handles btnPagar.Click
        Try
            Dim operativoComoRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            HoradeEntrega()
            If panelConsultaPuntos.Visible = True Then panelConsultaPuntos.Visible = False
            promocion = False
            id_producto_cambio = 0
            id_padre = 0
            If DataGridVenta.Enabled = True Then
                MostrarBotonesFamilia(0)
                PanelVentaFinal.BringToFront()
                PanelVentaFinal.Visible = True

                ' Focus goes to the charge button when the customer was found, or when a new
                ' customer record has a non-blank phone. Otherwise focus goes to the phone box so
                ' a customer can be looked up first.
                If encontrado = True Then
                    btnCobrar.Focus()
                ElseIf encontrado = False And registroNuevo = True And Trim(txtTelefono.Text).Length > 0 Then
                    btnCobrar.Focus()
                Else
                    txtTelefono.Focus()
                End If
            End If
            ' Only the exact text "0" enables the customer group. Any other value, including an
            ' empty result, disables it.
            If operativoComoRepartidor = "0" Then
                groupDatosClientes.Enabled = True
            Else
                groupDatosClientes.Enabled = False
            End If


        Catch ex As Exception
            ' The connection is closed before the error is logged.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnPagar_Click()")

        End Try
    End Sub

    ''' <summary>
    ''' When confirmed, the form state is reset first and then the payment form's data is cleared.
    ''' Answering No changes nothing.
    ''' </summary>
    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        If ShowMessage.ShowMsg("SE LIMPIARÁ TODA LA VENTA, " & vbNewLine & "TAMBIÉN LOS DATOS DEL CLIENTE",
                    "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Limpiar()
            FormPagoVenta.limpiarDatosPago()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Gives thirteen text boxes the shared contextmenusts strip in place of their default text-box
    ''' menu.
    ''' </summary>
    Private Sub quitarClickDerecho()
        Me.txtTelefono.ContextMenuStrip = contextmenusts
        Me.txtDetalles.ContextMenuStrip = contextmenusts
        Me.txtComentarios.ContextMenuStrip = contextmenusts
        Me.txtNombre.ContextMenuStrip = contextmenusts
        Me.txtApellido.ContextMenuStrip = contextmenusts
        Me.txtCalle.ContextMenuStrip = contextmenusts
        Me.txtColonia.ContextMenuStrip = contextmenusts
        Me.txtObservacion.ContextMenuStrip = contextmenusts
        Me.txtMotivoCortesia.ContextMenuStrip = contextmenusts
        Me.txtNumero.ContextMenuStrip = contextmenusts
        Me.txtExtension.ContextMenuStrip = contextmenusts
        Me.txtCP.ContextMenuStrip = contextmenusts
        Me.txtnumInt.ContextMenuStrip = contextmenusts
    End Sub

    ''' <summary>
    ''' Resets the whole form for a new sale. When EsPlataforma is True, the final step is skipped,
    ''' so the platform choice and the pending-sales panel are left as they are.
    ''' </summary>
    Sub Limpiar(Optional EsPlataforma As Boolean = False)
        Try

            lbl_ID_VentaWeb.Text = "0"
            lbl_ESVENTAAPP.Text = "0"
            txt_ComisionTarjeta.Text = "0.0"
            lbl_ID_VentaWeb.Visible = False
            lbl_ESVENTAAPP.Visible = False


            ' This setting is read before any reset work and used further down to fill
            ' cmbOperativoEvento.
            Dim IdUsuariosOpEsp As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVOS PARA EVENTO';")

            ' Both timers are stopped while the form is being rebuilt and are started again only
            ' near the end, after crearVentasPendientes has run.
            TimerCreaPendientes.Stop()
            timerPendientes.Stop()
            chkRegalo.Checked = False
            lblD_Venta.Text = ""
            lbIDVentaSuc.Text = ""
            lbIDCliente.Text = ""
            lbIDClienteSuc.Text = ""
            lbIDColonia.Text = ""
            lbIDColSuc.Text = ""
            lbIDSuc.Text = ""
            lbIDCortesia.Text = ""
            actualizar = False
            encontrado = False
            tipomedio = 0
            ' The grid is bound directly to VentaTable again. This replaces any sorted DataView
            ' left by AgregaCompuestoCambio, and the table is then empty through either reference.
            ventas.VentaTable.Rows.Clear()
            DataGridVenta.DataSource = ventas.VentaTable
            Dim Dtable As DataTable = DataGridVenta.DataSource
            Dtable.Rows.Clear()
            sbOcultarColumnasGrid()

            limpiaDatosCliente()
            groupDatosClientes.Enabled = True
            lbl_IDClienteremoto.Text = ""

            HabilitaDeshabilitaInfoCliente(True)

            'Valor horario de cierre, de acuerdo a sucursal
            With cliente
                ' The branch is set on cliente before its closing time is read into
                ' horaCierreSucursal. This uses the cmbSucursales selection from before that combo
                ' is reloaded further down.
                .idSucursal = cmbSucursales.SelectedValue
                horaCierreSucursal = .HorarioCierreSucursal
            End With

            txtTelefono.Text = ""
            registroNuevo = False
            DataGridVenta.Enabled = True
            lbTipoVenta.Text = "2"
            txtTotalVenta.Text = "0.00"
            txtObservacion.Text = ""
            id_producto_cambio = 0
            id_padre = 0

            num_tarjeta = "0"
            Digito = ""
            palabra = ""
            promocion = False
            consumo = False
            ' The id list is reset to a single quoted '0' entry rather than to an empty string.
            ArregloIdArticulo = "'0'"
            cantidadPromo = 0.0

            btnPendiente.Enabled = True

            ' Article buttons are released and then removed, the same order the form uses when it
            ' closes.
            funciones.LiberarControles(PanelArticulos)
            PanelArticulos.Controls.Clear()

            PanelVentaFinal.Visible = False
            panelConsultaPuntos.Visible = False
            panelCortesias.Visible = False
            CrearBotonesFamilia()
            btnInicio.Enabled = True
            btnPrimero.Enabled = True
            btnAbajo.Enabled = True
            btnArriba.Enabled = True
            btnUltimo.Enabled = True
            btnAgrega.Enabled = True
            btnElimina.Enabled = True
            btnLimpiaLista.Enabled = True
            btnLimpiar.Enabled = True
            mostrarOcultarPanelConsumo(0, 0, Nothing, False)

            ' After the city list is loaded, the city of the current branch IDSucursal is
            ' selected. It is found by following the branch through colonia and cp to ciudad.
            cnx.LlenarCombo("select * from ciudad where status=1;", cmbLocalidad, "ciudad", "id_ciudad")
            cmbLocalidad.SelectedValue = cnx.DevolverCAMPO(Me.Name, "SELECT ci.id_ciudad/*, ci.ciudad*/ FROM sucursal s " &
 " inner join colonia c on (c.id_colonia = s.id_colonia and c.id_sucursal = s.id_coloniasucursal) " &
 " inner join cp on (cp.id_cp = c.id_cp and cp.ID_SUCURSALALTA = c.id_cpsucursal)" &
 " inner join ciudad ci on (ci.id_ciudad = cp.id_ciudad)" &
 " where s.id_sucursal='" & IDSucursal & "';")

            ' Only branches that are active and have venta set to 1 are offered.
            cnx.LlenarCombo("select * from sucursal where status=1 and venta=1;", cmbSucursales, "nombre", "id_sucursal")

            ' IdUsuariosOpEsp is pasted in as a comma-separated id list. If the setting is empty
            ' NULL is used instead, so the query stays valid and the combo is left empty.
            If String.IsNullOrWhiteSpace(IdUsuariosOpEsp) Then IdUsuariosOpEsp = "NULL"
            ' The operators for events are limited to the user ids held in the configuration
            ' value.
            cnx.LlenarCombo("SELECT ID_USUARIO, CONCAT(NOMBRE,' ',APELLIDO) NOMBRE, NOMBRE AS NOMBRE2, APELLIDO AS APELLIDO2 FROM USUARIO WHERE ID_USUARIO IN (" & IdUsuariosOpEsp & ");",
                            cmbOperativoEvento, "NOMBRE", "ID_USUARIO")

            ' The event-operator selection is cleared to the value 0 after each reset.
            cmbOperativoEvento.SelectedValue = 0

            codigoCortesia = ""
            ' The courtesy code is blanked and the controls of panelCortesias are passed to
            ' RecorrerControles with False.
            funciones.RecorrerControles(panelCortesias, False)
            panelModal(True)
            btnCancelarPendiente.Enabled = False
            busquedaGrid = False
            btnAplicaCortesia.Enabled = False
            crearVentasPendientes()
            chkRappi.Checked = False
            checkTodoPagado.Checked = False
            checkTodoPagado.Enabled = True
            checkPasoporel.Checked = False
            checkPasoporel.Enabled = True
            btnCobrar.Enabled = True
            btnPendientes.BackColor = Color.White
            panelNotas.Visible = False
            ' The notes panel is hidden and moved back to a fixed position, so it reopens in the
            ' same place after each reset.
            panelNotas.Location = New Point(5, 105)
            TimerMoverPanel.Stop()
            TimerCreaPendientes.Start()
            timerPendientes.Start()
            ' The earliest delivery date allowed is the date part of fechaHora, and the picker
            ' starts at fechaHora itself.
            FechaEntrega.MinDate = fechaHora.ToShortDateString()
            FechaEntrega.Value = fechaHora
            checkHora.Checked = False
            panelHora.Enabled = False
            ckbSucursales.Checked = False
            ' The platform list is built only while the combo has no items, so later resets keep
            ' the list built the first time.
            If cmbPlataformas.Items.Count = 0 Then
                Dim idsSucursales As String = ""
                Dim idsPlataformas As String = ""
                Dim id_sucursal As Integer = 0
                Dim sucursal As String = ""
                ' ckbSucursales was unchecked just above, so the Else branch runs here and the
                ' branch comes from IDSucursal.
                If ckbSucursales.Checked = True Then
                    id_sucursal = cmbSucursales.SelectedValue
                    sucursal = cmbSucursales.Text
                Else
                    id_sucursal = IDSucursal
                    sucursal = cnx.DevolverCAMPO(Me.Name, "SELECT NOMBRE FROM SUCURSAL WHERE ID_SUCURSAL = " & id_sucursal & ";")
                End If

                Dim DT As DataTable = cnx.DataTable($"SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1;")
                If DT.Rows.Count > 0 Then
                    For i As Integer = 0 To DT.Rows.Count - 1
                        ' For each active platform, the setting "SUCURSALES APLICA PLATAFORMA
                        ' <name>" holds a comma list of branch ids, and the platform is kept only
                        ' when the current branch is in that list. Example: platform 1 lists "3,7"
                        ' and platform 2's setting is empty. For branch 7, idsPlataformas becomes
                        ' "1" and platform 2 is skipped.
                        idsSucursales = cnx.DevolverCAMPO(Me.Name, "Select Valor From ConfiguracionesAuditoria where configuracion like 'SUCURSALES APLICA PLATAFORMA " & DT.Rows(i).Item("plataforma") & "';")
                        If Not idsSucursales = "" Then
                            If cnx.devolverRegistro(Me.Name, "SELECT ID_SUCURSAL FROM sucursal WHERE ID_SUCURSAL IN (" & idsSucursales & ") AND ID_SUCURSAL = " & id_sucursal & ";") Then
                                If idsPlataformas = "" Then
                                    idsPlataformas = DT.Rows(i).Item("id_plataforma")
                                Else
                                    idsPlataformas &= "," & DT.Rows(i).Item("id_plataforma")
                                End If
                            End If
                        End If
                    Next
                    If Not idsPlataformas = "" Then
                        ' abortaChange brackets each combo refill, so code that reads it can tell
                        ' the selection change comes from the reload.
                        abortaChange = True
                        cnx.LlenarCombo($"SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1 AND id_plataforma IN (" & idsPlataformas & ");", cmbPlataformas, "plataforma", "id_plataforma")
                        abortaChange = False
                    Else
                        abortaChange = True
                        ' When no platform lists the current branch, every active platform is
                        ' offered.
                        cnx.LlenarCombo($"SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1;", cmbPlataformas, "plataforma", "id_plataforma")
                        abortaChange = False
                    End If

                End If


            End If


            ' If cmbPlataformas is empty, setting SelectedIndex to 0 throws. The catch below then
            ' logs it, and the pending-sales panel stays hidden.
            If EsPlataforma = False Then
                cmbPlataformas.SelectedIndex = 0
                PanelVentasPendientes.Visible = True
                PanelVentasPendientes.BringToFront()
            End If
        Catch ex As Exception
            ' The connection is closed before the error is logged, the same order as in
            ' btnPagar_Click.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "Limpiar")
        End Try
    End Sub

    ''' <summary>
    ''' The four navigation buttons pass MoverRegistro its codes: 1 first, 2 last, 3 up, 4 down.
    ''' </summary>
    Private Sub btnPrimero_Click(sender As Object, e As EventArgs) Handles btnPrimero.Click
        MoverRegistro(1)
    End Sub

    Private Sub btnUltimo_Click(sender As Object, e As EventArgs) Handles btnUltimo.Click
        MoverRegistro(2)
    End Sub
    Private Sub btnArriba_Click(sender As Object, e As EventArgs) Handles btnArriba.Click
        MoverRegistro(3)
    End Sub
    Private Sub btnAbajo_Click(sender As Object, e As EventArgs) Handles btnAbajo.Click
        MoverRegistro(4)
    End Sub
    ''' <summary>
    ''' One unit is added to the current row, but only when the grid has rows.
    ''' </summary>
    Private Sub btnAgrega_Click(sender As Object, e As EventArgs) Handles btnAgrega.Click
        If DataGridVenta.RowCount > 0 Then AumentaDisminuyeCantidad(1, True)
    End Sub
    ''' <summary>
    ''' One unit is taken from the current row, but only when the grid has rows.
    ''' </summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If DataGridVenta.RowCount > 0 Then AumentaDisminuyeCantidad(1, False)
    End Sub
    '********************************************************************
    'MOVER EN EL GRID
    Private Sub MoverRegistro(Mover As Integer)
        Try
            Dim Renglones As Integer = DataGridVenta.RowCount
            If Renglones > 0 Then
                Dim posicion As Integer, pos As Integer, i As Integer
                ' CurrentRow is read before the Select, so a grid with no current row throws here
                ' and the error is logged.
                posicion = DataGridVenta.CurrentRow.Index
                Select Case Mover
                    Case 1 'Primero
                        DataGridVenta.Rows(0).Selected = True
                        DataGridVenta.CurrentCell = DataGridVenta(0, 0)
                    Case 2 'Ultimo
                        pos = Renglones - 1
                        DataGridVenta.Rows(pos).Selected = True
                        DataGridVenta.CurrentCell = DataGridVenta(0, pos)
                    Case 3 'Arriba
                        If posicion > 0 Then
                            pos = posicion - 1
                        Else
                            pos = 0
                        End If

                        ' When the row directly above is hidden, the loop looks upward for the
                        ' nearest visible row. Example: from row 3 with rows 2 and 1 hidden, row 0
                        ' is chosen. If no row above is visible, the selection stays where it is.
                        If DataGridVenta.Rows(pos).Visible = True Then
                            DataGridVenta.Rows(pos).Selected = True
                            DataGridVenta.CurrentCell = DataGridVenta(0, pos)
                        Else
                            For i = posicion - 1 To 0 Step -1
                                If DataGridVenta.Rows(i).Visible = True Then
                                    DataGridVenta.Rows(i).Selected = True
                                    DataGridVenta.CurrentCell = DataGridVenta(0, i)
                                    Exit For
                                End If
                            Next
                        End If
                    Case 4 'Abajo
                        ' When moving down from the last row, the selection stays on the last row.
                        ' Otherwise hidden rows are skipped in the same way as when moving up.
                        If posicion < Renglones - 1 Then
                            pos = posicion + 1
                            If DataGridVenta.Rows(pos).Visible = True Then
                                DataGridVenta.Rows(pos).Selected = True
                                DataGridVenta.CurrentCell = DataGridVenta(0, pos)
                            Else
                                For i = posicion + 1 To Renglones - 1
                                    If DataGridVenta.Rows(i).Visible = True Then
                                        DataGridVenta.Rows(i).Selected = True
                                        DataGridVenta.CurrentCell = DataGridVenta(0, i)
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            pos = Renglones - 1
                            DataGridVenta.Rows(pos).Selected = True
                            DataGridVenta.CurrentCell = DataGridVenta(0, pos)
                        End If

                End Select
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MoverRegistro")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MoverRegistro")
        End Try
    End Sub
    '*********************************************************************
    'Precio total por articulo
    Private Sub PrecioTotalArticulo(ByVal Aumenta As Boolean, Optional AumentaCantidad As Integer = 1)
        Try
            Dim id As Integer, cantidad As Integer
            Dim precio As Decimal
            Dim promo As Integer

            ' An empty quantity counts as 0, and then the cantidad >= 1 test below skips every
            ' change.
            If DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value.ToString <> "" Then
                cantidad = DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value.ToString
            Else
                cantidad = 0
            End If

            id = DataGridVenta(2, DataGridVenta.CurrentRow.Index).Value.ToString
            precio = DataGridVenta(5, DataGridVenta.CurrentRow.Index).Value.ToString
            promo = DataGridVenta(11, DataGridVenta.CurrentRow.Index).Value.ToString
            If cantidad >= 1 Then
                If AumentaCantidad = 1 Then
                    If Aumenta Then 'si es true le aumenta 1 a la cantidad
                        cantidad += AumentaCantidad
                    Else
                        ' Removing one unit from a quantity of 1 becomes a delete prompt instead
                        ' of leaving 0. If the user answers No, the code falls through and writes
                        ' the same quantity and total back.
                        If cantidad > 1 Then 'verifica si la cantidad si es mayor a 1 ok se le resta
                            cantidad -= AumentaCantidad
                        ElseIf cantidad <= 1 Then 'si es menor o igual a 1 quiere decir que se le va a eliminar el articulo
                            If ShowMessage.ShowMsg("SE ELIMINARÁ EL PRODUCTO DE LA LISTA", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                ' The total is recalculated after the rows are removed, and Exit
                                ' Sub skips the quantity rewrite because the current row is no
                                ' longer the one being edited.
                                EliminaProductoLista(id, promo)
                                CalcularTotalVenta()
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf AumentaCantidad = 0 Then
                    If ShowMessage.ShowMsg("SE ELIMINARÁ EL PRODUCTO DE LA LISTA", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        EliminaProductoLista(id, promo)
                        CalcularTotalVenta()
                        Exit Sub
                    End If
                Else
                    ' Example: with quantity 2 and price 10, passing 5 sets the quantity to 5 and
                    ' the line total to 50.
                    cantidad = AumentaCantidad
                End If
                DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value = cantidad
                ' The line total in column 4 is rebuilt from quantity times unit price. Example: 3
                ' × 35.50 gives 106.50.
                DataGridVenta(4, DataGridVenta.CurrentRow.Index).Value = cantidad * precio
                CalcularTotalVenta()
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "PrecioTotalArticulo")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "PrecioTotalArticulo")
        End Try
    End Sub
    'Eliminar productos de la lista de venta
    Private Sub EliminaProductoLista(ByVal id As Integer, ByVal promo As Integer, Optional ByVal promoID As String = "", Optional ByVal idDepende As String = "")
        Try

            ' When idDepende is given, the rows removed are those whose column 7 equals it and
            ' whose promo flag and promo id both match.
            If Trim(idDepende) <> "" Then
                For i = DataGridVenta.Rows.Count - 1 To 0 Step -1
                    'seleccionar solo las filas asociadas a este producto
                    If DataGridVenta.Rows(i).Cells(7).Value.ToString = idDepende And DataGridVenta.Rows(i).Cells(11).Value = promo And DataGridVenta.Rows(i).Cells(12).Value.ToString = promoID Then
                        If DataGridVenta.Rows(i).Cells("COMPUESTO").Value.ToString = "puntos" Then
                            DataGridVenta.Rows.RemoveAt(i)
                        Else
                            DataGridVenta.Rows.RemoveAt(i)
                        End If
                    End If
                Next
            Else
                ' Without idDepende, the rows removed are those whose column 7 equals id with the
                ' same promo flag and promo id. Any row whose column 7 equals id and whose column
                ' 11 is 1 is also removed, whatever its promo id.
                For i = DataGridVenta.Rows.Count - 1 To 0 Step -1
                    'seleccionar solo las filas asociadas a este producto
                    If DataGridVenta.Rows(i).Cells(7).Value.ToString = id And DataGridVenta.Rows(i).Cells(11).Value = promo And DataGridVenta.Rows(i).Cells(12).Value.ToString = promoID Then
                        If DataGridVenta.Rows(i).Cells("COMPUESTO").Value.ToString = "puntos" Then
                            DataGridVenta.Rows.RemoveAt(i)
                        Else
                            DataGridVenta.Rows.RemoveAt(i)
                        End If
                    ElseIf DataGridVenta.Rows(i).Cells(7).Value.ToString = id And DataGridVenta.Rows(i).Cells(11).Value = 1 Then
                        DataGridVenta.Rows.RemoveAt(i)
                    End If
                Next
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaProductoLista()")

        End Try
    End Sub

    ''' <summary>
    ''' Each key press goes to funciones.TAB first and then to funciones.SoloNumeros.
    ''' </summary>
    Private Sub txtTarjetaPuntos_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' If the sale has rows, the user must confirm before it is discarded. Limpiar is called with
    ''' EsPlataforma False, so it ends by bringing the pending-sales panel to the front.
    ''' </summary>
    Private Sub btnPendientes_Click(sender As Object, e As EventArgs) Handles btnPendientes.Click
        If DataGridVenta.RowCount > 0 Then
            If ShowMessage.ShowMsg("LA VENTA EN PROCESO SE BORRARÁ", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Payment data is cleared before the form reset here, which is the reverse of the order
        ' used in btnLimpiar_Click.
        FormPagoVenta.limpiarDatosPago()
        Limpiar()
    End Sub
End Class
