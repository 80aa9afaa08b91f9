''' <summary>
''' Lists the current branch's shortfall records (`faltante`) for a date range and lets the operator
''' register their payment. `mostrarFaltantes` queries the records, shows each one's outstanding
''' balance in `gridFaltantes` and colours each row by whether it has been collected. `realizarPago`
''' takes the current grid row, asks for confirmation and a coordinator authorization, inserts a
''' payment detail row, marks the record collected and reloads the grid. The optional user filter
''' lives in the hidden labels `lbIDusuario` and `lbIDusuariosucursal`, which are filled either by
''' the search button or by typing in `txtUsuario` with the `BusquedaGrid` list. The `Busqueda` flag
''' lets a search fill `txtUsuario` without its `TextChanged` handler wiping those labels.
''' </summary>
Public Class FormFaltantesSucursal
    ''' <summary>
    ''' One connection object serves every query on this form; `mostrarFaltantes` closes its reader
    ''' and calls `Desconecta` once the rows are loaded.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    Private Sub mostrarFaltantes()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim SQL As String = ""

        Dim condusuario As String = ""
        Dim condfaltante As String = ""
        Try
            gridFaltantes.Rows.Clear()

            ' The user filter applies only when both labels hold a value, and it matches the
            ' concatenated key, so user 15 at branch 3 must equal '15-3'.
            If Trim(lbIDusuario.Text).Length > 0 And Trim(lbIDusuariosucursal.Text).Length > 0 Then
                condusuario = " and concat(u.id_usuario,'-',u.id_sucursal) ='" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(lbIDusuario.Text)) + "-" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(lbIDusuariosucursal.Text)) + "' "
            End If
            ' When checked, the list keeps only records not yet collected (`cobrado=0`).
            If checkNoCobrados.Checked = True Then
                condfaltante = " and f.cobrado=0 "

            End If
            ' For an uncollected record, `cantidad` is the original amount minus its active
            ' (status=1) payments, e.g. 500 with payments of 200 and 100 shows 200; ifnull makes
            ' it the full amount when there are no payments, and collected records show their full
            ' amount. Dates are compared with date(), so both ends are whole days. `realizarPago`
            ' reads the grid by position (0 id, 1 branch, 2 cobrado, 3 cantidad, 5 user, 6 date),
            ' so this select order must match the grid columns.
            SQL = "select f.id_faltante,f.id_sucursal,f.cobrado,case f.cobrado when 0 then (f.cantidad - ifnull((select sum(cantidad) from faltantedetallepago " & _
                  "where id_faltante=f.id_faltante and id_faltantesucursal=f.id_sucursal and status=1),0)) else f.cantidad end as cantidad," & _
                  "case f.tipofaltante when 1 then 'CAJA' when 2 then 'INVENTARIO' else '' end as tipo, " & _
                  "concat(u.nombre,' ',ifnull(u.apellido,'')) as USUARIO, f.fechafaltante,f.fechacobro,f.observacionfaltante " & _
                  "from faltante f inner join usuario u on (u.id_usuario=f.id_usuario and u.id_sucursal=f.id_usuariosucursal) " & _
                  "where f.id_sucursalfaltante='" & IDSucursal & "' and f.status=1 and date(f.fechafaltante) between '" & Me.funciones.ConvertirFechaaMysql(date1.Value) & "' and '" & Me.funciones.ConvertirFechaaMysql(date2.Value) & "' and sobrante =0 and f.tipofaltante in (1,2) " & condusuario & condfaltante & ";"
            dr = cnx.consulta(SQL)
            ' Values are added positionally into the grid's nine columns, in the order of the
            ' select list.
            If dr.HasRows Then
                Do While dr.Read = True
                    gridFaltantes.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5), dr.GetValue(6), dr.GetValue(7), dr.GetValue(8))
                Loop
            End If
            dr.Close()
            cnx.Desconecta()
            ' Colours are reapplied after every reload, because `Rows.Clear` discards the rows
            ' together with their styles.
            Me.PintarGrid()
            Me.gridFaltantes.Focus()
        Catch ex As Exception
            ' A failure is only logged; the grid keeps whatever rows were added before the error.
            cnx.Log(ex.Message, Me.Name, "btnConsultar_Click")
        End Try
    End Sub
    Private Sub PintarGrid()

        If gridFaltantes.RowCount > 0 Then
            Dim r As DataGridViewRow
            For Each r In gridFaltantes.Rows()
                ' A COBRADO value of 1 paints the row green; any other value paints it red,
                ' meaning there is still money owed.
                If r.Cells("COBRADO").Value = 1 Then
                    r.DefaultCellStyle.BackColor = Color.LightGreen
                    r.DefaultCellStyle.ForeColor = Color.Black
                Else
                    r.DefaultCellStyle.BackColor = Color.Red
                    r.DefaultCellStyle.ForeColor = Color.White
                End If
            Next
        End If
    End Sub

    Private Sub FormFaltantesSucursal_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        lbIDusuario.Text = ""
        lbIDusuariosucursal.Text = ""
        ' Both pickers start on the global `fecha`, so the first list covers only that single day.
        date1.Value = fecha
        date2.Value = fecha

        mostrarFaltantes()
    End Sub

    Private Sub gridFaltantes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridFaltantes.CellClick
        Try
            ' Clicks on the header row or header column give index -1 and are ignored.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            If e.ColumnIndex = -1 Then
                Exit Sub
            End If
            If Me.gridFaltantes.Rows.Count > 0 Then
                ' Only the column named "boton" starts a payment; `realizarPago` then works on the
                ' grid's current row.
                If Me.gridFaltantes.Columns(e.ColumnIndex).Name = "boton" Then
                    realizarPago()
                End If
            End If
        Catch ex As Exception
            Me.cnx.Log(ex.Message, Me.Name, "gridMovimientos_CellClick")
        End Try
    End Sub
    Public Sub realizarPago()
        Dim idfaltante, idfaltanteSUC, fechafaltante As String
        Dim cantidad As Decimal

        idfaltante = ""
        idfaltanteSUC = ""
        fechafaltante = ""
        cantidad = 0
        Try

            ' Column 2 holds `cobrado`; a row that is already collected shows a message and stops
            ' here.
            If gridFaltantes.Item(2, Me.gridFaltantes.CurrentRow.Index).Value = 1 Then
                ShowMessage.ShowMsg("EL FALTANTE YA ESTÁ COBRADO", ShowMsgImage.Info)
                Exit Sub
            End If
            ' Column 3 is the remaining balance computed by the query, so the payment records
            ' exactly the outstanding remainder.
            cantidad = CDec(gridFaltantes.Item(3, Me.gridFaltantes.CurrentRow.Index).Value)
            idfaltante = gridFaltantes.Item(0, Me.gridFaltantes.CurrentRow.Index).Value
            idfaltanteSUC = gridFaltantes.Item(1, Me.gridFaltantes.CurrentRow.Index).Value
            ' Builds the confirmation text from the date (column 6), the user's name (column 5)
            ' and the amount.
            fechafaltante = "FALTANTE DEL DÍA " & gridFaltantes.Item(6, Me.gridFaltantes.CurrentRow.Index).Value & vbCrLf & "A NOMBRE DE " & gridFaltantes.Item(5, Me.gridFaltantes.CurrentRow.Index).Value & vbCrLf & "POR LA CANTIDAD DE $ " & cantidad & "," & vbCrLf & "NO OLVIDES ENVIAR EL DINERO A TESORERIA "
            ' Both keys of the record are required before anything is written.
            If Trim(idfaltante).Length > 0 And Trim(idfaltanteSUC).Length > 0 Then
                If ShowMessage.ShowMsg("SE PAGARÁ EL " + fechafaltante, "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' Opens the authorization dialog modally in coordinator mode; afterwards the
                    ' code reads the global supervisor ids, which it expects that dialog to have
                    ' set.
                    WindowsApplication1.FormAutorizaciones.opcion = "COORDINADOR"
                    WindowsApplication1.FormAutorizaciones.ShowDialog()
                    ' The payment is abandoned only when both supervisor ids are 0.
                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub
                    ' Records the payment as type 1 for the full remainder, charged to the
                    ' logged-in user and branch, with `fecha` written into the observation text.
                    cnx.manipuladorDatos("insert into faltantedetallepago set id_faltantedetallesucursal='" & IDSucursal & "', fechacobro=now(), id_faltante='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(idfaltante)) & "',id_faltantesucursal='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(idfaltanteSUC)) & "', cantidad='" & cantidad & "',id_tipopagofaltante='1', id_usuario='" & IDUsuario & "',id_usuariosucursal='" & IDUsuarioSuc & "',observacion='PAGADO EN SUCURSAL EL " +
                       "DIA " & fecha & "',fechaalta=now(),status=1", False)

                    ' Marks the whole record collected and stores the authorizing supervisor as
                    ' the collector; this runs after the detail insert.
                    cnx.manipuladorDatos("update faltante set cobrado=1, id_usuariocobra='" & IDUsuarioSupervisor & "', id_usuariocobrasucursal='" & IDUsuarioSupervisorSuc & "', id_sucursalactualiza='" & IDSucursal & "', fechacobro=now(), actualizacion=now() where id_faltante='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(idfaltante)) & "' and id_sucursal='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(idfaltanteSUC)) & "';", False)
                    ShowMessage.ShowMsg("SE GUARDÓ CON ÉXITO, NO OLVIDE ENVIAR EL DINERO DEL FALTANTE.", ShowMsgImage.Info)
                    ' Reloading refreshes the balance and colour of the row just paid.
                    Me.mostrarFaltantes()
                End If

            End If
        Catch ex As Exception
            Me.cnx.Log(ex.Message, Me.Name, "realizarPago()")
        End Try

    End Sub

    Private Sub gridFaltantes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridFaltantes.KeyDown
        ' Enter pays the current row; `SuppressKeyPress` stops the grid's default Enter handling
        ' from moving the selection down a row.
        If (e.KeyValue = Keys.Enter) Then
            If Me.gridFaltantes.Rows.Count > 0 Then
                realizarPago()
            End If
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub FormFaltantesSucursal_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form, and F1 reruns the search through the toolbar button.
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
        If e.KeyCode = Keys.F1 Then
            TSBuscar.PerformClick()
        End If
    End Sub

    Private Sub TSBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBuscar.Click
        Me.mostrarFaltantes()

    End Sub
    Private Sub btnBuscarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarUsuario.Click
        Try
            lbIDusuario.Text = ""
            lbIDusuariosucursal.Text = ""
            txtUsuario.Text = ""
            ' `Busqueda` is set first, so the `TextChanged` that fires when the search writes into
            ' `txtUsuario` does not clear the ids that were just selected.
            Busqueda = True
            ' Lists active users assigned to the current branch whose user type has any of the
            ' cashier, coordinator, substitute coordinator or delivery flags, or `STIMER` set.
            ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.USUARIO AS USUARIO  from usuario U  " & _
                                        " inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
                                        " INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
                                        " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL)" & _
                                        " WHERE US.ID_SUCURSAL= " & IDSucursal & _
                                        "  AND (TU.cajero=1 or STIMER=1 OR COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1 or repartidor=1) and u.status=1 and US.STATUS=1;"), lbIDusuario, txtUsuario, lbIDusuariosucursal, 0, 2, 1, Me, 0, True)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnUtelefono_Click")
        End Try
    End Sub
    Private WithEvents mClassUsuario As BusquedaGrid
    Public Busqueda As Boolean = False
    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        Try
            ' Typing by hand invalidates any earlier selection, so the ids are cleared before the
            ' dropdown is refilled from the same user query.
            If Busqueda = False Then
                lbIDusuario.Text = ""
                lbIDusuariosucursal.Text = ""
                With mClassUsuario
                    If txtUsuario.Text.Length > 0 Then
                        .LlenarGrid(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, concat(U.NOMBRE,' ',ifnull(U.APELLIDO,'')) AS NOMBRE, U.USUARIO AS USUARIO  from usuario U  " & _
                                        " inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
                                        " INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
                                        " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL)" & _
                                        " WHERE US.ID_SUCURSAL= " & IDSucursal & _
                                        "  AND (TU.cajero=1 or STIMER=1 OR COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1 or repartidor=1) and u.status=1 and US.STATUS=1;"))
                        ' The first two columns hold the user and branch ids and are kept hidden
                        ' in the dropdown.
                        .m_DataGridView.Columns(0).Visible = False
                        .m_DataGridView.Columns(1).Visible = False

                        .showList()
                    Else
                        txtUsuario.Text = ""
                    End If
                End With
            End If
            ' The flag is reset after every change, so a search skips the clearing step for one
            ' text change only.
            Busqueda = False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtUsuario_TextChanged")
        End Try
    End Sub

    Private Sub FormFaltantesSucursal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The search list is set up once at load and bound to `txtUsuario` and
        ' `DataGridBusquedaUsuario`; its other settings are passed through as they are.
        Me.mClassUsuario = New BusquedaGrid
        With mClassUsuario
            .Iniciar(txtUsuario, DataGridBusquedaUsuario)
            .AltoLista = 400
            .ColumnaDefault = 2
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 33
        End With

    End Sub

    Private Sub DataGridBusquedaUsuario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaUsuario.KeyPress
        Try
            ' Letters and digits typed while the list has focus are appended to `txtUsuario`,
            ' which raises `TextChanged` and refilters the list.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtUsuario.Text = txtUsuario.Text + CStr(e.KeyChar)
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtUsuario.Text.Length > 0 Then
                    ' Backspace removes the last character, and only when there is text to remove.
                    txtUsuario.Text = Microsoft.VisualBasic.Mid(txtUsuario.Text, 1, Microsoft.VisualBasic.Len(txtUsuario.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                ' Space is forwarded as well, so multi-word names can be typed from the list.
                txtUsuario.Text = txtUsuario.Text + " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaUsuario_KeyPress")
        End Try

    End Sub

    Private Sub TSLimpiar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSLimpiar.Click
        Call Me.limpiar()
    End Sub
    ''' <summary>
    ''' Resets the filters and empties the grid without querying; the grid stays empty until a new
    ''' search is run.
    ''' </summary>
    Private Sub limpiar()
        txtUsuario.Text = ""

        lbIDusuario.Text = ""
        lbIDusuariosucursal.Text = ""
        checkNoCobrados.Checked = False

        Busqueda = False
        gridFaltantes.Rows.Clear()

        date1.Value = fecha
        date2.Value = fecha

    End Sub

End Class
