''' <summary>
''' Builds a courtesy (no-charge) sale. The name box queries articles for the current branch and
''' hands the result table to the BusquedaGrid helper, whose list lets the user pick an item. Each
''' add appends a row to gridVenta, and the TOTAL column is summed into txtTotal after every add or
''' delete. Saving checks the register's cut and requires a reason and a supervisor authorization;
''' only then are the sale, its supervisor link and the authorization log written, and the form
''' reset. Escape and F8 reach exit and save from anywhere on the form.
''' </summary>
Public Class FormVentasCortesias
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    ''' <summary>
    ''' When True, the next change to txtNombreArticulo runs no query; TextChanged resets it to
    ''' False on every pass, so it suppresses exactly one change.
    ''' </summary>
    Public BusquedaGrid As Boolean
    ''' <summary>
    ''' Created and bound to txtNombreArticulo and gridArticulo in Load; TextChanged passes it each
    ''' query result and asks it to show the list.
    ''' </summary>
    Private WithEvents mClassBuscaArticulo As BusquedaGrid

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        ' Any row in gridVenta counts as an unsaved courtesy, so leaving asks first; with an empty
        ' grid the form closes at once.
        If gridVenta.RowCount > 0 Then
            If MsgBox("Hay una venta de cortesía pendiente, si continúa se limpiará ¿Desea Continuar?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "CORTESIAS") = MsgBoxResult.Ok Then
                Me.Close()
            End If
        Else
            Me.Close()

        End If

    End Sub

    Private Sub FormVentasCortesias_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Clearing on Shown starts each display with an empty grid, a zero total and focus in the
        ' article name box, which can take focus because the controls are visible by then.
        limpiar()
    End Sub
    ''' <summary>
    ''' Resets only the article entry fields; price goes back to "0" rather than empty, so the CDec
    ''' on txtPrecio in agregaArticulo still gets a number if the user never types one.
    ''' </summary>
    Public Sub limpiarArticulo()
        txtNombreArticulo.Text = ""
        lblIDArticulo.Text = ""
        txtCantidad.Text = ""
        txtPrecio.Text = "0"
        txtNombreArticulo.Focus()
    End Sub

    ''' <summary>
    ''' Resets the whole courtesy: rows, reason, total, authorizer label and article fields. It runs
    ''' on Shown, from btnNuevo and after a successful save.
    ''' </summary>
    Sub limpiar()
        gridVenta.Rows.Clear()
        txtMotivo.Text = ""
        txtTotal.Text = "0"
        limpiarArticulo()
        lbAutoriza.Text = ""
    End Sub

    Private Sub txtNombreArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            ' Any edit drops the previously chosen article id, so btnAgregar rejects the add until
            ' an article is set again.
            lblIDArticulo.Text = ""
            With mClassBuscaArticulo
                If Not BusquedaGrid Then
                    If txtNombreArticulo.Text.Length > 0 Then
                        ' Price falls back to the active promotion's price when the article's own
                        ' sale price is null or zero, and to 0 when neither exists; group by keeps
                        ' one row per article when several promotions match. Backslash and quote
                        ' are doubled so the typed text stays inside the LIKE literal, e.g. O'Neil
                        ' becomes O''Neil.
                        .LlenarGrid(cnx.DataTable("select a.id_articulo,if(a.precioventa is null or a.precioventa=0,ifnull(p.precio,0),a.precioventa) as precio,a.nombre,a.clave,p.precio " & _
                                              " from articulo a " & _
                                              " inner join articuloporsucursal ars on (ars.id_articulo = a.id_articulo) " & _
                                              " left join promociondetalle pd on (pd.id_articulo = a.id_articulo) " & _
                                              " left join promocion p on (p.id_promocion = pd.id_promocion and p.status=1) " & _
                                              " where a.status=1 and a.venta=1 and ars.ID_SUCURSAL='" & IDSucursal & "' and ars.status=1 and " & _
                                              " a.nombre like '%" & Trim(txtNombreArticulo.Text).Replace("\", "\\").Replace("'", "''") & "%' group by a.id_articulo;"))
                        ' Column 0 is id_articulo and is hidden; index 2, set as ColumnaDefault in
                        ' Load, is nombre.
                        .m_DataGridView.Columns(0).Visible = False
                        .showList()
                    Else
                        BusquedaGrid = False
                        lblIDArticulo.Text = ""
                    End If
                Else
                    ' A change made while the flag was set runs no query and only clears the flag.
                    BusquedaGrid = False
                    If txtNombreArticulo.Text.Length <= 0 Then
                        lblIDArticulo.Text = ""
                    End If
                End If
                BusquedaGrid = False
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridColonia_KeyPress")
        End Try
    End Sub

    Private Sub FormVentasCortesias_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The helper exists only after Load, so TextChanged depends on Load having run first.
            mClassBuscaArticulo = New BusquedaGrid
            With mClassBuscaArticulo
                .Iniciar(txtNombreArticulo, gridArticulo)
                .AltoLista = 200
                .ColumnaDefault = 2
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 30
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridArticulo.KeyPress
        Try
            ' Keys typed while the result grid has focus are forwarded to the name box, and each
            ' change re-runs the query through TextChanged; keys other than letters, digits,
            ' Backspace and Space are ignored.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text + e.KeyChar
            Else
                If e.KeyChar = Convert.ToChar(Keys.Back) Then
                    If txtNombreArticulo.Text.Length > 0 Then
                        ' Drops the last character, e.g. "abc" becomes "ab"; the length check
                        ' avoids Mid with a negative length on empty text.
                        txtNombreArticulo.Text = Mid(txtNombreArticulo.Text, 1, Len(txtNombreArticulo.Text) - 1)
                    End If
                Else
                    If e.KeyChar = Convert.ToChar(Keys.Space) Then
                        txtNombreArticulo.Text = txtNombreArticulo.Text & " "
                    End If
                End If

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridColonia_KeyPress")
        End Try
    End Sub

    Private Sub txtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio.KeyPress
        funciones.TAB(e)
        funciones.SoloUnPunto(txtPrecio.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        funciones.TAB(e)
        funciones.SoloUnPunto(txtCantidad.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtNombreArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombreArticulo.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Try
            'VALIDA QUE TENGA UN ID_ARTICULO (SE SELECCIONO DE LA LISTA)
            If Trim(lblIDArticulo.Text) = "" Then
                ShowMessage.ShowMsg("ES NECESARIO SELECCIONAR UN ARTÍCULO DE LA LISTA", ShowMsgImage.Alert)
                txtNombreArticulo.Focus()
                Exit Sub
            End If

            'VALIDA QUE LLENE LA CAJA DE TEXTO DE LA CANTIDAD
            If Trim(txtCantidad.Text) = "" Then
                ShowMessage.ShowMsg("ES NECESARIO INGRESAR LA CANTIDAD DEL ARTÍCULO", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            End If
            ' Text that is not numeric, such as a lone ".", makes CDec throw. The Catch then
            ' reports it and ends the click with nothing added.
            If CDec(Trim(txtCantidad.Text)) <= 0 Then
                ShowMessage.ShowMsg("LA CANTIDAD DE ARTÍCULOS DEBE SER MAYOR A CERO", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            End If


            ' Runs only after all three checks pass. The article fields are cleared even when
            ' agregaArticulo rejects a duplicate or a bad price, because it catches its own
            ' errors.
            agregaArticulo()
            limpiarArticulo()

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnAgregar_Click")
            ' Any exception here is reported with the quantity message and leaves the grid
            ' unchanged.
            ShowMessage.ShowMsg("LA CANTIDAD INGRESADA NO ES VÁLIDA", ShowMsgImage.Alert)
            txtCantidad.Focus()
        End Try


    End Sub

    Sub agregaArticulo()
        Dim total_Partida As Decimal = 0


        Try
            ' An article already in gridVenta is refused rather than merged, so each ID_ARTICULO
            ' appears at most once.
            If funciones.BuscarTextoGrid(Trim(lblIDArticulo.Text), "ID_ARTICULO", gridVenta) = False Then

                ' Line total is unit price times quantity, e.g. 12.50 × 3 = 37.50; a non-numeric
                ' price throws here and the catch reports it with no row added.
                total_Partida = CDec(Trim(txtPrecio.Text)) * CDec(Trim(txtCantidad.Text))

                With gridVenta.Rows
                    ' Values go in column order: id, quantity, name, unit price, line total.
                    ' CalcularTotal reads the last one by the column name TOTAL.
                    .Add(lblIDArticulo.Text, CDec(txtCantidad.Text), txtNombreArticulo.Text, CDec(txtPrecio.Text), total_Partida)
                End With

                CalcularTotal()
            Else
                ShowMessage.ShowMsg("EL ARTÍCULO YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
                txtNombreArticulo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "agregaArticulo")
            ShowMessage.ShowMsg("EL PRECIO O LA CANTIDAD NO ES VÁLIDO, EL ARTÍCULO NO SE AGREGÓ", ShowMsgImage.Alert)
        End Try
    End Sub


    Private Sub gridVenta_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridVenta.CurrentCellDirtyStateChanged
        Try
            If gridVenta.IsCurrentCellDirty Then

                ' Committing on every dirty change pushes a cell edit into its value immediately
                ' rather than when the cell loses focus.
                gridVenta.CommitEdit(DataGridViewDataErrorContexts.Commit)

            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Name, "gridVenta_CurrentCellDirtyStateChanged")

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridVenta_CurrentCellDirtyStateChanged")

        End Try
    End Sub


    Private Sub gridVenta_KeyDown(sender As Object, e As KeyEventArgs) Handles gridVenta.KeyDown
        Dim fila As Integer = 0
        Try

            If e.KeyCode = Keys.Delete Then

                If gridVenta.CurrentRow IsNot Nothing Then
                    ' The row is removed only on Yes, and the total is then recomputed from the
                    ' remaining rows.
                    If ShowMessage.ShowMsg("¿DESEA QUITAR DE LA LISTA ESTE ARTÍCULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        fila = gridVenta.CurrentRow.Index
                        gridVenta.Rows.RemoveAt(gridVenta.CurrentRow.Index)
                        CalcularTotal()
                    End If
                Else
                    ShowMessage.ShowMsg("SELECCIONA EL ARTÍCULO DE LA LISTA A ELIMINAR", ShowMsgImage.Alert)
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridVenta_KeyDown")
        End Try
    End Sub

    Private Sub CalcularTotal()
        Dim Total As Decimal = 0
        Try
            ' Sums TOTAL over visible rows only, e.g. rows of 37.50 and 10 give "47.5000"; an
            ' empty grid gives "0.0000".
            For Each row In gridVenta.Rows
                If gridVenta.Rows(row.index).Visible = True Then
                    Total += row.Cells("TOTAL").Value
                End If
            Next
            txtTotal.Text = Format(Total, "#0.0000")

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "CalcularTotal")
        End Try
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim folio As String = ""
        Dim nombreSup As String = ""
        Try
            ' Once the register's cut has been made, no courtesy can be saved.
            If CBool(ventas.cajaTieneCorte(Me.Name)) Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE GENERAR CORTESÍAS.", ShowMsgImage.Security)
            Else
                'VALIDA QUE EXISTA PRODUCTOS A COBRAR
                If gridVenta.RowCount > 0 Then

                    'VALIDA QUE LLENE LA CAJA DE TEXTO DEL MOTIVO
                    If Trim(txtMotivo.Text) = "" Then
                        ShowMessage.ShowMsg("ES NECESARIO INGRESAR EL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                        txtMotivo.Focus()
                        Exit Sub
                    End If
                    'SE DA LA CORTEZIA SI YA SE AUTORIZO
                    IDUsuarioSupervisor = 0
                    IDUsuarioSupervisorSuc = 0
                    ' Both supervisor ids are zeroed before the modal dialog, so a stale id from
                    ' an earlier authorization cannot pass the check below; if both are still 0,
                    ' the save stops and the rows are kept.
                    FormAutorizaciones.opcion = "SUPERVISOR"
                    FormAutorizaciones.ShowDialog()

                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        Exit Sub
                    Else

                        ' The authorizer's name is shown here and then stored as the sale's
                        ' customer name.
                        lbAutoriza.Text = "AUTORIZADO POR: " & cnx.DevolverCAMPO(Me.Name, "select concat(nombre,' ',ifnull(apellido,'')) as autoriza from usuario " & _
                                                " where id_usuario='" & IDUsuarioSupervisor & "' " & _
                                                " and id_sucursal='" & IDUsuarioSupervisorSuc & "'" & _
                                                " limit 0,1;")

                        With ventas
                            .consumo = 1
                            .observacionVenta = Trim(txtMotivo.Text)
                            ' Total and cash get the same figure from txtTotal, so the sale
                            ' records no change due.
                            .totalVenta = Trim(txtTotal.Text)
                            .efectivo = Trim(txtTotal.Text)
                            .nombreCliente = Trim(lbAutoriza.Text)
                            .CobrarVentaCortesia(gridVenta) 'GUARDA LA VENTA
                            ' FolioConfirmacion is read after CobrarVentaCortesia saves the sale,
                            ' and that folio then links the courtesy to the supervisor and keys
                            ' the authorization log, so these calls must stay in this order.
                            folio = .FolioConfirmacion
                            .RelacionVentaCortesia(folio, IDSucursal, Nothing, Nothing, Nothing, Nothing, IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                        End With
                        cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, folio, "VENTA CORTESIA", Trim(txtMotivo.Text), IDUsuario, IDUsuarioSuc)
                        ' The form is cleared only after the sale, link and authorization are
                        ' written; an exception in any of them skips the clear and is only logged.
                        limpiar()
                        'DEVUELVE EL NOMBRE DEL SUPERVISOR PASANDO EL ID DE USUARIO
                        nombreSup = cnx.DevolverCAMPO(Me.Name, "select concat(nombre,' ',ifnull(apellido,'')) as nombre from usuario where id_usuario='" & IDUsuarioSupervisor & "' and id_sucursal='" & IDUsuarioSupervisorSuc & "';")
                        ShowMessage.ShowMsg(nombreSup & vbNewLine & "NO OLVIDE FIRMAR EL TICKET DE LA CORTESIA, Y ENVIARLO EN LA PAPELERIA.", ShowMsgImage.Info)

                    End If

                Else
                    ShowMessage.ShowMsg("ES NECESARIO AGREGAR PRODUCTOS A LA CORTESÍA", ShowMsgImage.Alert)
                    txtNombreArticulo.Focus()
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSGuardar_Click")
        End Try

    End Sub

    Private Sub txtMotivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMotivo.KeyPress
        funciones.SinComillas(txtMotivo.Text, e)
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        limpiar()
    End Sub

    Private Sub FormVentasCortesias_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see Escape and F8 before the focused control does.
        If e.KeyValue = Keys.Escape Then
            ' Escape goes through the same pending-rows confirmation as the exit button.
            TSSalir_Click(sender, e)
        ElseIf e.KeyValue = Keys.F8 Then
            ' F8 saves only while the save button is enabled and visible, so disabling or hiding
            ' it also blocks the shortcut.
            If TSGuardar.Enabled = True And TSGuardar.Visible = True Then
                TSGuardar_Click(sender, e)
            End If
        End If
    End Sub
End Class
