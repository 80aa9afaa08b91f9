''' <summary>
''' Builds and sends an order of articles requested from a supplier branch, chosen in cmbPedido, as
''' either a PREVIO or an EXTRA order, and can reload one of today's orders for viewing. Typing in
''' txtArticulo filters the supplier's articles through DataTableArticulos into the BusquedaGrid
''' list, and picking one loads its unit and range through MostrarUnidad. AgregarArticulo then
''' appends a row to gridPedido carrying the supplier id in its AREA column. On send, TSEnviar_Click
''' applies the one-PREVIO-per-day check, and guardarPedido asks for the type, an authorization from
''' ValidaExtras and a confirmation before writing the header and then every grid row through
''' inventario. The extraalmacen and extracomisariato flags are set by VerificarPedidosExtras and
''' read by ValidaExtras, and limpiar resets the form after a save or on request.
''' </summary>
Public Class FormExtras

    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' Incremental search list bound to txtArticulo and gridArticulos; it is created in the Load
    ''' handler and refilled on every change of txtArticulo.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    Dim perfil As New ClassPerfiles
    ''' <summary>
    ''' Receives the grid's editing control in gridPedido_EditingControlShowing so that
    ''' cellTextBox_KeyPress can filter keystrokes; each new assignment moves the WithEvents handler
    ''' to the new control, and TryCast leaves it Nothing for non-text editors.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' This flag and extracomisariato are set by VerificarPedidosExtras and decide in ValidaExtras
    ''' whether an order to those suppliers needs coordinator authorization.
    ''' </summary>
    Dim extraalmacen As Boolean
    Dim extracomisariato As Boolean
    Private huella As New ClassHuella


    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormExtras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '################## INICIA EL COMPONENTE DE BUSQUEDAS PARA ARTICULO ######################
        mClassArticulo = New BusquedaGrid
        ' ColumnaDefault 1 points at NOMBRE, because column 0 of DataTableArticulos is the NUM id,
        ' which the TextChanged handler hides.
        With mClassArticulo
            .Iniciar(txtArticulo, gridArticulos)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 31
        End With
        '################## TERMINA EL COMPONENTE DE BUSQUEDAS PARA ARTICULO ######################


    End Sub

    ''' <summary>
    ''' Loads the purchase unit and range (units per package) for one article into txtUnidad,
    ''' txtRango and txtUnidad2, then recalculates the total and enables quantity entry only when a
    ''' row was found.
    ''' </summary>
    Sub MostrarUnidad(ID_Articulo As Integer)
        Dim e As String = ""

        Try
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader

            ' A branch-specific range takes precedence: when an active articulorangosucursal row
            ' exists for this branch and article, that table is used; otherwise the general
            ' articulorango table is used.
            If cnx.devolverRegistro(Me.Name, "SELECT id_articulorangosucursal FROM articulorangosucursal where id_sucursal='" & IDSucursal & "' and id_articulo='" & ID_Articulo & "' and status=1;") Then

                ' Because the WHERE clause filters on ar.status and ar.id_sucursal, this query
                ' returns rows only for articles that have a matching active branch range, despite
                ' the LEFT JOIN.
                dr = cnx.consulta("  select  LTRIM(RTRIM(CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' '))))) AS UNIDAD, if(rango is null, 1, rango) as RANGO, A.COSTO, U.unidad as UNIDAD2  from  articulo a " &
                                  "   inner join linea l on (l.ID_LINEA = a.ID_linea) " &
                                  "  inner join area are on (are.id_area = l.id_area) " &
                                  " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD) " &
                                  "  left join articulorangosucursal ar on (ar.ID_ARTICULO = a.ID_ARTICULO) " &
                                  " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad) " &
                                  "  where A.ID_ARTICULO = '" & ID_Articulo & "' and ar.status=1  and ar.id_sucursal='" & IDSucursal & "'  order by a.ID_LINEA ; ")
            Else

                ' In this query the LEFT JOIN keeps the article even without a range, so UNIDAD
                ' comes back empty and RANGO defaults to 1; for example, unit CAJA with range 12
                ' gives UNIDAD "CAJA 12" and RANGO 12.
                dr = cnx.consulta("  select  LTRIM(RTRIM(CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' '))))) AS UNIDAD, if(rango is null, 1, rango) as RANGO, A.COSTO, U.unidad as UNIDAD2  from  articulo a " &
                                  "   inner join linea l on (l.ID_LINEA = a.ID_linea) " &
                                  "  inner join area are on (are.id_area = l.id_area) " &
                                  " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD) " &
                                  "  left join articulorango ar on (ar.ID_ARTICULO = a.ID_ARTICULO) " &
                                  " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad) " &
                                  "  where A.ID_ARTICULO = '" & ID_Articulo & "' order by a.ID_LINEA ; ")
            End If

            ' Only the first row is read, and ordering by a.ID_LINEA does not rank several ranges
            ' of the same article among themselves.
            If dr.HasRows Then

                dr.Read()
                txtUnidad.Text = dr.GetValue(0) 'Unidad de factor
                txtRango.Text = dr.GetValue(1) 'Cantidad de factor
                Me.txtUnidad2.Text = dr.GetValue(3)
                ' Called after the range changes so that txtTotal reflects the new factor for the
                ' quantity already typed.
                ModificarText()
                '############# PARA VALIDAR EL RANGO ##################
                txtCantidad.Enabled = True
                '######################################################
            Else
                ' With no row, range and unit are blanked, which makes the total 0, and the
                ' quantity box is disabled; txtUnidad2 keeps its previous text.
                txtRango.Text = ""
                txtUnidad.Text = ""
                ModificarText()
                '############# PARA VALIDAR EL RANGO ##################
                txtCantidad.Enabled = False
                '######################################################
            End If
            dr.Close()
            cnx.Desconecta()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarUnidad")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarUnidad")
        End Try
    End Sub


    ''' <summary>
    ''' Computes txtTotal as quantity times range. Each value is trimmed, treated as 0 when blank,
    ''' and reset to "0" in its box when it cannot be parsed. Each is also rounded to four decimals
    ''' by going through Format before the multiplication; for example, quantity 2.5 and range 12
    ''' give "30.0000".
    ''' </summary>
    Private Sub ModificarText()
        Dim dCantidad As Decimal
        Dim dRango As Decimal

        If Trim(txtCantidad.Text) = "" Then
            dCantidad = 0.0
        Else
            Try
                dCantidad = CDec(Format(CDec(Trim(txtCantidad.Text)), "##,####0.0000"))
            Catch ex As Exception
                dCantidad = 0.0
                txtCantidad.Text = "0"
            End Try
        End If

        If Trim(txtRango.Text) = "" Then
            dRango = 0.0
        Else
            Try
                dRango = CDec(Format(CDec(Trim(txtRango.Text)), "##,####0.0000"))
            Catch ex As Exception
                dRango = 0.0
                txtRango.Text = "0"
            End Try
        End If
        txtTotal.Text = Format(dCantidad * dRango, "##,####0.0000")
    End Sub


    ''' <summary>
    ''' Runs on every change of the search text: non-empty text re-queries the filtered article list
    ''' and shows it, and empty text clears the article section.
    ''' </summary>
    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged
        Try
            With mClassArticulo
                If txtArticulo.Text.Length > 0 Then

                    'LLENO EL GRID
                    .LlenarGrid(DataTableArticulos(True))
                    'DESAPARECER ID
                    .m_DataGridView.Columns(0).Visible = False
                    'DOY ANCHUA A LA COLUMNA DE DESCRIPCION
                    .m_DataGridView.Columns(1).MinimumWidth = 300
                    'MUESTAR EL GRID
                    .showList()
                Else
                    'SI VIENE VACIO LO MANDAMOS A LIMPIAR.
                    LimpiarArticulo()
                End If
            End With
        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "txtArticulo_TextChanged")
        Catch myex As Exception
            cnx.Log(myex.Message, Me.Name, "txtArticulo_TextChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Lists active inventory articles of the current branch whose area is supplied by the branch
    ''' selected in cmbPedido, excluding articles flagged produccionsucursal or COMPRAPROVEEDORSUC.
    ''' Only MySqlException is caught here; other errors reach the callers, which catch Exception.
    ''' </summary>
    Private Function DataTableArticulos(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim dt As New DataTable
        Dim where As String
        Try
            If Filtrar Then
                ' Backslashes and single quotes are doubled so that the typed text stays inside
                ' the SQL string literal; % and _ still act as LIKE wildcards.
                where = " and NOMBRE LIKE '%" & Me.txtArticulo.Text.Replace("\", "\\").Replace("'", "''") & "%'"
            Else
                where = ""
            End If
            dt = cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, NOMBRE, " & _
                               " U.UNIDAD " & _
                               " FROM " & _
                               " articulo a " & _
                               " inner join  inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)  " & _
                               "  inner join linea l on (l.ID_LINEA = a.ID_linea) " & _
                               " inner join area are on (are.id_area = l.id_area) " & _
                               " left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " & _
                               " where i.STATUS = 1 and  i.ID_SUCURSAL=" & IDSucursal & " and a.produccionsucursal=0 " & " and are.id_sucursalproveedor=" & Me.cmbPedido.SelectedValue & _
                               "  AND A.COMPRAPROVEEDORSUC = 0  " & where & " ;")
        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "DataTableArticulos")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Resets the article entry section; an empty lblIDArticulo is what marks that no article is
    ''' chosen.
    ''' </summary>
    Private Sub LimpiarArticulo()
        Try
            funciones.RecorrerControles(GroupArticulos, False)
            txtArticulo.Text = ""
            lblIDArticulo.Text = ""

            txtArticulo.Focus()
            txtArticulo.Focus()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "LimpiarArticulo()")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the supplier combo with one entry per branch that supplies at least one area, grouped
    ''' by branch. ID_SUCURSAL is the selected value that is used by the article query, stored in
    ''' the AREA column and sent as iID_SUCURSALPEDIDO.
    ''' </summary>
    Private Sub MostrarSucursalPedido()
        Try
            cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) GROUP BY S.ID_SUCURSAL;", cmbPedido, "NOMBRE", "ID_SUCURSAL")
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarSucursalPedido")
        End Try
    End Sub

    ''' <summary>
    ''' Currently sets both flags to True, so ValidaExtras asks for authorization on every order to
    ''' supplier ids 16 and 17; the method is called when the form is shown and again after each
    ''' successful save.
    ''' </summary>
    Private Sub VerificarPedidosExtras()

        Try
            '############################ VERIFICA QUE DEBE HACER PEDIDO EXTRA DE ALMACEN, ALMACEN CHIHUAHUA, DE COMISARIATO

            Dim campo As String = ""

            '#######################   INICIO SERIE EXTRAS ###################

            extraalmacen = True
            extracomisariato = True


            '######################## FIN SERIE EXTRAS ###########################

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarSucursalPedido")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form is visible: the supplier list is filled and the type is cleared, so that
    ''' guardarPedido forces the user to pick PREVIO or EXTRA.
    ''' </summary>
    Private Sub FormExtras_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        MostrarSucursalPedido()
        cmbTipo.SelectedIndex = -1
        VerificarPedidosExtras()
    End Sub

    ''' <summary>
    ''' Rows store their supplier in the AREA column, so switching to a different supplier asks for
    ''' confirmation. Yes clears the grid. No restores the selection to the supplier of the rows;
    ''' because the grid is emptied on every accepted change, all rows share one supplier. Setting
    ''' SelectedValue from code does not raise this event again.
    ''' </summary>
    Private Sub cmbPedido_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbPedido.SelectionChangeCommitted
        Try
            If gridPedido.RowCount > 0 Then
                Dim EliminarArea As Integer
                Dim cont = 0
                For Each row As DataGridViewRow In gridPedido.Rows
                    If row.Cells("AREA").Value <> cmbPedido.SelectedValue Then
                        cont = cont + 1
                        EliminarArea = row.Cells("AREA").Value
                    End If
                Next

                If cont > 0 Then
                    If ShowMessage.ShowMsg("SE ELIMINARÁN LOS ARTÍCULOS QUE HAS AGREGADO A LA LISTA", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        LimpiarArticulo()
                        gridPedido.Rows.Clear()
                    Else
                        Me.cmbPedido.SelectedValue = EliminarArea
                    End If
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbPedido_SelectionChangeCommitted")
        End Try
    End Sub

    ''' <summary>
    ''' Keys typed while the result list has focus are forwarded to txtArticulo, so the list
    ''' refreshes through TextChanged; letters, digits and spaces are appended, and Backspace
    ''' removes the last character.
    ''' </summary>
    Private Sub gridArticulos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridArticulos.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtArticulo.Text = txtArticulo.Text + e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then

                If txtArticulo.Text.Length > 0 Then
                    txtArticulo.Text = Mid(txtArticulo.Text, 1, Len(txtArticulo.Text) - 1)

                End If

            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticulo.Text = txtArticulo.Text + " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridArticulos_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the unfiltered article list (Filtrar False) in a dialog; when it leaves an id in
    ''' lblIDArticulo, that article's unit and range are loaded.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try

            ClassBusquedas.MuestraArticulo(DataTableArticulos(), lblIDArticulo, txtArticulo, 0, 1, Me, 5)
            If lblIDArticulo.Text.Length > 0 Then
                MostrarUnidad(CInt(lblIDArticulo.Text))
            End If


        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "btnBuscar_Click")
        Catch myex As Exception
            cnx.Log(myex.Message, Me.Name, "btnBuscar_Click")
        End Try
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click

        AgregarArticulo()

    End Sub


    ''' <summary>
    ''' Validates the entry and appends one row to gridPedido for the chosen article with the
    ''' current supplier.
    ''' </summary>
    Private Sub AgregarArticulo()
        Dim dCantidad As Decimal = 0
        Try
            ' Both tests compare lengths, with Trim applied to the number rather than the text, so
            ' the check passes whenever each box holds any characters.
            If Trim(txtArticulo.Text.Length) > 0 And Trim(txtCantidad.Text.Length) > 0 Then

                Try
                    ' The text is converted implicitly; text that cannot be converted becomes 0,
                    ' which the next check rejects with the greater-than-zero message.
                    dCantidad = txtCantidad.Text
                Catch ex As Exception
                    dCantidad = 0
                End Try

                If dCantidad <= 0 Then
                    ShowMessage.ShowMsg("LA CANTIDAD DEL ARTÍCULO DEBE SER MAYOR A CERO", ShowMsgImage.Alert)
                    txtCantidad.Focus()
                    Exit Sub
                End If

                ' An article whose id is already in the ID_ARTICULO column is refused, so each
                ' article appears at most once in an order.
                If funciones.BuscarTextoGrid(lblIDArticulo.Text, "ID_ARTICULO", gridPedido) = False Then

                    ' The column order here is relied on elsewhere: 2 quantity, 3 range, 4 unit, 5
                    ' base unit, 6 total, 7 supplier (AREA), and 8 starts as Nothing until
                    ' gridPedido_CellEndEdit sets it to 1. txtTotal holds the value computed when
                    ' the quantity box lost focus.
                    gridPedido.Rows.Add(lblIDArticulo.Text, txtArticulo.Text, dCantidad, txtRango.Text, txtUnidad.Text, txtUnidad2.Text, txtTotal.Text, cmbPedido.SelectedValue, Nothing)


                    LimpiarArticulo()
                Else
                    ShowMessage.ShowMsg("EL ARTÍCULO QUE QUIERE AGREGAR YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)

                End If
            Else
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN ARTICULO Y " + vbCrLf & "ESCRIBIR SU CANTIDAD PARA AGREGARLO A LISTA.", ShowMsgImage.Alert)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregarArticulo()")
        End Try
    End Sub


    Private Sub cmbPedido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPedido.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArticulo.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If txtCantidad.Text.Length > 0 Then
            funciones.TAB(e)
        End If
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtCantidad.Text, e, True)
    End Sub

    Private Sub txtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotal.KeyPress
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Leaving the quantity box, including when the Add button is clicked, recomputes txtTotal
    ''' before the row is built.
    ''' </summary>
    Private Sub txtCantidad_Leave(sender As Object, e As EventArgs) Handles txtCantidad.Leave
        ModificarText()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        limpiar()
    End Sub


    ''' <summary>
    ''' Prepares the form for a new order: re-enables Send, which loading an existing order
    ''' disables, empties the grid, reloads the suppliers and clears the type.
    ''' </summary>
    Public Sub limpiar()
        Me.TSEnviar.Enabled = True
        LimpiarArticulo()
        gridPedido.Rows.Clear()
        MostrarSucursalPedido()
        cmbTipo.SelectedIndex = -1

    End Sub
    Private Sub TSEnviar_Click(sender As Object, e As EventArgs) Handles TSEnviar.Click
        Try

            ' guardarPedido catches its own exceptions, so this handler's Catch mainly covers the
            ' PREVIO lookup.
            If gridPedido.Rows.Count > 0 Then
                If Me.cmbTipo.Text = "PREVIO" Then
                    ' Allows at most one active PREVIO order (extra=2) from this branch per
                    ' supplier branch per day, with "today" taken from the server clock. The
                    ' query filters on branch, supplier, type, status and date only. EXTRA orders
                    ' and an empty type go straight to guardarPedido, which rejects the empty type.
                    If cnx.devolverRegistro(Me.Name, "select id_pedidosucursal from pedidosucursal where extra=2 and id_sucursal='" & IDSucursal & "' and id_sucursalpedido='" & Me.cmbPedido.SelectedValue & "' and status=1 and date(fechaalta)=date(now());") = True Then
                        ShowMessage.ShowMsg("YA SE HA ENVIADO EL PEDIDO PREVIO DE " & Me.cmbPedido.Text & " DEL DÍA DE HOY", ShowMsgImage.Alert)
                    Else
                        guardarPedido()

                    End If
                Else
                    guardarPedido()
                End If
            Else
                ShowMessage.ShowMsg("ES NECESARIO AGREGAR ARTÍCULOS AL PEDIDO", ShowMsgImage.Alert)
                txtArticulo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPedido()")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the order may be sent. For supplier ids 16 or 17 with the matching flag
    ''' set, a coordinator must authorize. Depending on the LECTOR_HUELLA setting,
    ''' FormAutorizacionesSimples or FormAutorizaciones is shown. Success is read from
    ''' IDUsuarioSupervisor after the dialog closes. Any exception returns False, which stops
    ''' guardarPedido.
    ''' </summary>
    Private Function ValidaExtras() As Boolean
        Dim Resultado As Boolean = False
        Dim ExtrasSoloCoordinadorZona As Boolean = False
        Try


            If (extraalmacen = True And cmbPedido.SelectedValue = 16) Or (extracomisariato = True And cmbPedido.SelectedValue = 17) Then

                ' devolverRegistro is used as an existence test: True only when the configuration
                ' row exists with valor=1.
                ExtrasSoloCoordinadorZona = cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")
                If ExtrasSoloCoordinadorZona = True Then
                    FormAutorizacionesSimples.opcion = "SOLO-COORDINADOR"

                    FormAutorizacionesSimples.btnCancelar.Visible = True
                    FormAutorizacionesSimples.ShowDialog()
                Else
                    FormAutorizaciones.opcion = "SOLO-COORDINADOR" 'PASO LA VARIABLE PARA FILTRAR QUE TIPO DE USUARIOS SE QUIEREN CONSULTAR EN EL COMBO DE USUARIOS
                    FormAutorizaciones.Titulo = "COORDINADOR DE SUCURSAL QUE AUTORIZA"
                    FormAutorizaciones.btnCancelar.Visible = True
                    FormAutorizaciones.ShowDialog()
                End If

                ' Canceling the dialog, or closing it without authorizing, is expected to leave
                ' IDUsuarioSupervisor at zero, and that blocks the send.
                If IDUsuarioSupervisor = Nothing Or IDUsuarioSupervisor = 0 Then
                    Resultado = False
                Else
                    Resultado = True
                End If

            Else
                Resultado = True
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ValidaExtras")
            Return False
        End Try

        Return Resultado
    End Function
    ''' <summary>
    ''' Saves the order in a fixed order of steps: a type is required, then authorization, then user
    ''' confirmation, then the header through AltaPedido, then one AltaPedidoDetalle per grid row.
    ''' Nothing is written until the confirmation is accepted.
    ''' </summary>
    Private Sub guardarPedido()
        Dim iID_PEDIDO_SUCURSAL As Integer

        Try
            If Me.cmbTipo.SelectedIndex < 0 Then
                ShowMessage.ShowMsg("DEBES SELECCIONAR EL TIPO DE PEDIDO", ShowMsgImage.Alert)
                cmbTipo.Focus()
                Exit Sub
            End If

            If ValidaExtras() = False Then
                Exit Sub
            End If

            If ShowMessage.ShowMsg("UNA VEZ ENVIADO EL PEDIDO NO SE PODRÁ MODIFICAR, " + vbCrLf & "VERIFIQUE QUE LAS CANTIDADES SEAN CORRECTAS.", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                With inventario
                    ' The same timestamp string is stored on the order and fed into the MD5 below,
                    ' and MySQL hashes it together with branch, user and supplier to give
                    ' sIDUNICO.
                    .FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(DateTime.Now)
                    .iID_SUCURSALPEDIDO = CInt(cmbPedido.SelectedValue)
                    'Optengo el id unico de las sucursales
                    .sIDUNICO = cnx.DevolverCAMPO(Me.Name, "SELECT MD5(CONCAT('" & IDSucursal & "','" & .FechaRegistroPedido & "','" & IDUsuario & "','" & .iID_SUCURSALPEDIDO & "'));")

                    ' Type index 0 (PREVIO) is stored as extra=2 and index 1 (EXTRA) as extra=1,
                    ' matching the CASE in DataTablePedidos and the reverse mapping in
                    ' MostrarPedido.
                    Dim extra As Integer = 1
                    If cmbTipo.SelectedIndex = 0 Then
                        extra = 2
                    End If

                    If cmbTipo.SelectedIndex = 1 Then
                        extra = 1 'ni usa es de puro formalismo por si se inserta otro pedido alauna sucursal
                    End If

                    ' A positive return value is taken as the id of the new order header; any
                    ' other value means no header was created and no lines are written.
                    iID_PEDIDO_SUCURSAL = .AltaPedido(1, extra, 0)
                    If iID_PEDIDO_SUCURSAL > 0 Then
                        ' Each row is written by loading its values into the shared inventario
                        ' object and calling AltaPedidoDetalle; the header id is reassigned on
                        ' every pass.
                        For Each row As DataGridViewRow In gridPedido.Rows
                            .iID_PEDIDOSUCURSAL = iID_PEDIDO_SUCURSAL
                            .iID_ARTICULO = CInt(row.Cells("ID_ARTICULO").Value)
                            .dCANTIDAD = row.Cells("CANTIDAD").Value
                            ' The range unit is used when present, and otherwise the article's
                            ' base unit from UNIDAD2.
                            .sUnidad = IIf(row.Cells("UNIDAD").Value.ToString = "", row.Cells("UNIDAD2").Value, row.Cells("UNIDAD").Value)
                            .dCANTIDADSUGERIDA = 0.0000
                            ' The total in base units is recomputed from the grid rather than read
                            ' from column 6; for example, 3 packages with range 12 give 36.
                            .dCANTIDADTOTAL = row.Cells("CANTIDAD").Value * row.Cells("RANGO").Value
                            .dRango = CDec(row.Cells("RANGO").Value)
                            .AltaPedidoDetalle(1)

                        Next
                        ' After a save the form is reset for a new order and the authorization
                        ' flags are set again.
                        limpiar()
                        ShowMessage.ShowMsg("SE GUARDÓ CORRECTAMENTE EL PEDIDO", ShowMsgImage.Info)
                        VerificarPedidosExtras()
                    Else
                        ShowMessage.ShowMsg("SURGIO UN ERROR, NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Alert)
                    End If
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPedido()")
            ' A line that failed after the order was created cancels the whole order.
            If iID_PEDIDO_SUCURSAL > 0 Then
                inventario.CancelarPedido(iID_PEDIDO_SUCURSAL)
            End If
            ShowMessage.ShowMsg("SURGIO UN ERROR, NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Alert)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the edit as soon as the cell becomes dirty, so the typed value is stored in the cell
    ''' without waiting for the user to leave it.
    ''' </summary>
    Private Sub gridPedido_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridPedido.CurrentCellDirtyStateChanged
        Try
            If gridPedido.IsCurrentCellDirty Then
                gridPedido.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "gridPedido_CurrentCellDirtyStateChanged")
        Catch myex As Exception
            cnx.Log(myex.Message, Me.Name, "gridPedido_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Captures the text editor for key filtering and shows the cell being edited in bold size 10
    ''' on a beige background.
    ''' </summary>
    Private Sub gridPedido_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridPedido.EditingControlShowing
        Try

            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)


            Dim gridViewStyles = e.CellStyle
            With gridViewStyles
                .Font = New Font(gridViewStyles.Font.FontFamily, 10, FontStyle.Bold)
                .BackColor = Color.Beige
            End With


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridPedido_EditingControlShowing")
        End Try

    End Sub

    ''' <summary>
    ''' Filters typing in column 2 (quantity) to digits, control keys and one decimal point; other
    ''' columns are not filtered.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress

        Dim indice As Integer = gridPedido.CurrentCell.ColumnIndex
        Dim edit As TextBox = TryCast(sender, TextBox)
        Dim decSepar As String
        Dim IsDec As Boolean
        Dim digit As Boolean
        Dim cont As Boolean
        Try

            If indice = 2 Then 'Aquie pasamos los parametros de numero de columna
                If edit Is Nothing Then
                    e.Handled = True
                    Return
                End If
                decSepar = Nothing

                'Si el caracter de la tecla presionada es un . entonces
                If e.KeyChar = "."c Then
                    decSepar = "." 'capturamos el punto

                    'Verificamos que no existan otro punto en la cadena
                    If edit.TextLength = 0 Then 'Si no hay texto en la celda entonces no se permite escribir el primer caracter . y se va al default :: con el cero
                        Dim drc As String = "{0}"
                        SendKeys.Send(drc)
                        drc = "{" & decSepar & "}"
                        SendKeys.Send(drc)
                        e.Handled = True
                        Return

                    End If

                    IsDec = True
                    digit = True


                Else
                    cont = Char.IsDigit(e.KeyChar)
                    Dim ctrl = Char.IsControl(e.KeyChar)
                    If cont OrElse ctrl Then
                        digit = True
                    Else
                        e.Handled = True
                        Return
                    End If
                End If
                ' When the whole text is selected, a typed digit or point replaces it instead of
                ' being refused.
                If digit And edit.SelectionLength = edit.TextLength And Not Char.IsControl(e.KeyChar) Then
                    ' Es muy importante agregar la posibilidad de sobreescritura
                    edit.Text = String.Empty
                End If


                ' This second "0." case covers a point typed over a fully selected text, which was
                ' just cleared above.
                If IsDec Then
                    If edit.Text.Length <= 0 And decSepar = "." Then
                        Dim drc As String = "{0}"
                        SendKeys.Send(drc)
                        drc = "{" & decSepar & "}"
                        SendKeys.Send(drc)
                        e.Handled = True
                        Return
                    End If
                    ' Only one decimal point is allowed in the quantity.
                    If edit.Text.IndexOf(decSepar) >= 0 Then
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
    ''' After an edit, quantity (column 2) and range (column 3) are normalized to decimals, with
    ''' blank or invalid values becoming 0 and being written back. The total in column 6 is their
    ''' product; for example, 4 and 6 give 24. Column 8 is set to 1.
    ''' </summary>
    Private Sub gridPedido_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles gridPedido.CellEndEdit

        Dim dCantidad As Decimal = 0.0
        Dim dRango As Decimal = 0.0

        Try

            If gridPedido.Item(2, e.RowIndex).Value Is Nothing OrElse gridPedido.Item(2, e.RowIndex).Value Is DBNull.Value OrElse Trim(gridPedido.Item(2, e.RowIndex).Value.ToString) = "" Then
                dCantidad = 0
                gridPedido.Item(2, e.RowIndex).Value = dCantidad
            Else
                Try
                    dCantidad = CDec(gridPedido.Item(2, e.RowIndex).Value)
                Catch ex As Exception
                    dCantidad = 0
                Finally
                    gridPedido.Item(2, e.RowIndex).Value = dCantidad
                End Try

            End If
            If gridPedido.Item(3, e.RowIndex).Value Is Nothing OrElse gridPedido.Item(3, e.RowIndex).Value Is DBNull.Value OrElse Trim(gridPedido.Item(3, e.RowIndex).Value.ToString) = "" Then
                dRango = 0
                gridPedido.Item(3, e.RowIndex).Value = dRango
            Else
                Try
                    dRango = CDec(gridPedido.Item(3, e.RowIndex).Value)
                Catch ex As Exception
                    dRango = 0
                Finally
                    gridPedido.Item(3, e.RowIndex).Value = dRango
                End Try

            End If

            gridPedido.Item(6, e.RowIndex).Value = dCantidad * dRango
            gridPedido.Item(8, e.RowIndex).Value = 1

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridPedido_CellEndEdit")
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick one of today's orders and loads it for viewing; Send is disabled so the
    ''' loaded order is not sent again until limpiar re-enables it.
    ''' </summary>
    Private Sub btnBuscarPedido_Click(sender As Object, e As EventArgs) Handles btnBuscarPedido.Click
        Try
            ClassBusquedas.MuestraArticulo(DataTablePedidos(), lbIDPedido, txtPedido, 0, 0, Me, 5)

            If lbIDPedido.Text.Length > 0 Then
                Me.TSEnviar.Enabled = False
                MostrarPedido(CInt(lbIDPedido.Text))
            End If


        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "btnBuscar_Click")
        Catch myex As Exception
            cnx.Log(myex.Message, Me.Name, "btnBuscar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Lists this branch's active orders created today by the server's clock, excluding extra=0,
    ''' with TIPO decoded as 1 EXTRA and 2 PREVIO.
    ''' </summary>
    Private Function DataTablePedidos() As DataTable
        Dim dt As New DataTable

        Try
            dt = cnx.DataTable(" select id_pedidosucursal as FOLIO, s.nombre as AREA, case when extra=1 then 'EXTRA' when extra=2 then 'PREVIO' else '' end as TIPO from pedidosucursal p " & _
                               " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " & _
                               " where date(p.fechaalta)=date(now()) and p.status=1 and p.extra<>0 " & _
                               " and p.id_sucursal='" & IDSucursal & "';")

        Catch myex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(myex.Message, Me.Name, "DataTablePedidos")
            Return dt
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Replaces the grid with the active detail lines of one of today's orders from this branch,
    ''' then sets supplier and type from the rows. Rows use the same column layout as
    ''' AgregarArticulo, with the base unit left blank. Setting the combo from code does not raise
    ''' SelectionChangeCommitted, so the loaded rows are kept.
    ''' </summary>
    Private Sub MostrarPedido(idPedido As Integer)
        Try

            LimpiarArticulo()
            gridPedido.Rows.Clear()
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader

            dr = cnx.consulta("select a.id_articulo, a.nombre, pd.cantidad, pd.rango, pd.unidad, pd.total, p.id_sucursalpedido, p.extra " & _
                          " from pedidosucursal p " & _
                          " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " & _
                          " inner join pedidosucursaldetalle pd on  (pd.id_pedidosucursal = p.id_pedidosucursal and pd.ID_PEDIDOSUCURSALSUCURSAL = p.id_sucursal) " & _
                          " inner join articulo a on (a.id_articulo = pd.id_articulo) " & _
                          " where date(p.fechaalta)=date(now()) and p.status=1 and pd.status=1  and p.extra<>0 and p.id_sucursal='" & IDSucursal & "' and p.id_pedidosucursal='" & idPedido & "';")


            Dim sucursal As Integer
            Dim extra As Integer
            If dr.HasRows Then
                While (dr.Read())
                    sucursal = dr.GetValue(6)
                    extra = dr.GetValue(7)
                    gridPedido.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), "", dr.GetValue(5), dr.GetValue(6), Nothing)
                End While
                cmbPedido.SelectedValue = sucursal

                ' This is the reverse of the mapping in guardarPedido: extra=1 selects index 1
                ' (EXTRA) and extra=2 selects index 0 (PREVIO).
                If extra = 1 Then
                    cmbTipo.SelectedIndex = 1
                ElseIf extra = 2 Then
                    cmbTipo.SelectedIndex = 0
                End If
            End If
            dr.Close()
            cnx.Desconecta()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataTablePedidos")
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as TSSalir.
    ''' </summary>
    Private Sub FormExtras_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()

        End If

    End Sub
End Class
