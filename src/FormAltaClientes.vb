' A Windows form for registering, editing and deactivating customers, optionally with a points
' card, which can hand the chosen customer back to the sale screen FormVentaNew. A phone-prefix
' search or the F1 list loads an existing record through Buscarcliente. Buscarcliente fills the
' boxes, marks the form as editing and swaps the Insert button for Update. Typing a colonia drives
' a second lookup grid that supplies the colonia ids and postal code. Alta or Modificar save by
' copying the boxes into the shared ClassCliente object; when formularioRetorna names a sale form
' they also write ids, name or card data into FormVentaNew. The flags busquedaGrid and
' busquedaColonia stop the TextChanged searches while code, not the user, fills the boxes.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports Gma.QrCodeNet.Encoding
Public Class FormAltaClientes
    ''' <summary>
    ''' One connection helper serves every query in the form; Buscarcliente closes its reader and
    ''' calls Desconecta before running further queries.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' A single ClassCliente instance is reused across Alta, Modificar and BuscarCP, so each caller
    ''' sets every property it needs before calling into it.
    ''' </summary>
    Dim cliente As New ClassCliente
    Dim perfil As New ClassPerfiles
    ''' <summary>
    ''' Set True by Buscarcliente once a stored record is loaded and reset by Limpiar;
    ''' TSInsertar_Click reads it to offer a copy under a new folio instead of a plain insert.
    ''' </summary>
    Dim insertar As Boolean
    ''' <summary>
    ''' Set True just before Buscarcliente writes txtColonia, so txtColonia_TextChanged skips its
    ''' grid search for that one change and then clears the flag.
    ''' </summary>
    Dim busquedaColonia As Boolean
    ''' <summary>
    ''' Suppresses the phone-prefix search in txtTelefono_TextChanged while a record is loaded; that
    ''' handler and Limpiar both reset it to False.
    ''' </summary>
    Dim busquedaGrid As Boolean
    Dim Activo As Boolean
    ''' <summary>
    ''' Ids of the customer last saved by Alta or Modificar, copied from the ClassCliente object
    ''' after the save and pushed to the sale form; every close path zeroes them.
    ''' </summary>
    Dim IdCLiente, IdClienteSuc As Integer
    ''' <summary>
    ''' Set by the calling form before showing this one. A value of "FormVenta" or "FormVentaNew"
    ''' makes saves and exit write back into FormVentaNew. A non-empty TarjetaPuntos from such a
    ''' caller switches the form to the short, card-only layout.
    ''' </summary>
    Public formularioRetorna, nombreCliente, TarjetaPuntos As String
    Dim TablaParaBuscar As DataTable = Nothing
    ''' <summary>
    ''' Drives the colonia lookup grid. It is created anew on each Shown pass, so Finalizar gets a
    ''' fresh instance too.
    ''' </summary>
    Private WithEvents mClassProveedor As BusquedaGrid
    ''' <summary>
    ''' Drives the phone lookup grid bound to txtTelefono. It is also rebuilt on every Shown pass.
    ''' </summary>
    Private WithEvents mClassBuscaTel As BusquedaGrid
    Dim tablaClientes As DataTable = New DataTable ("cliente")
    ''' <summary>
    ''' No items are added to this menu in the class; quitarClickDerecho assigns it to the text
    ''' boxes in place of their default context menu.
    ''' </summary>
    Private WithEvents contextmenusts As ContextMenuStrip = New ContextMenuStrip

    ''' <summary>
    ''' Runs on first display and again from Finalizar after each completed action, so everything
    ''' here must be safe to repeat: the localidad combo is refilled and both lookup grids are
    ''' recreated.
    ''' </summary>
    Private Sub FormAltaClientes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            cnx.LlenarCombo("select * from ciudad where status=1;", cmbLocalidad, "ciudad", "id_ciudad")
            mClassProveedor = New BusquedaGrid
            mClassBuscaTel = New BusquedaGrid
            ' A card passed from a sale form shrinks the form to 358 pixels high and pre-fills the
            ' card box; any other case shows the full 668-pixel form with an empty card box.
            If (formularioRetorna = "FormVentaNew" Or formularioRetorna = "FormVenta") And TarjetaPuntos <> "" Then
                txtTarjetaPuntos.Text = TarjetaPuntos
                Me.Height = 358
            Else
                txtTarjetaPuntos.Text = ""
                Me.Height = 668
            End If
            funciones.Centrar(Me)
            With mClassProveedor
                .Iniciar(txtColonia, DataGridBusquedaProveedor)
                .AltoLista = 200
                ' Column 2 of the colonia query in txtColonia_TextChanged is COLONIA; columns 0
                ' and 1 hold the ids and are hidden there.
                .ColumnaDefault = 2
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 19
            End With
            With mClassBuscaTel
                .Iniciar(txtTelefono, GridBuscaTelefono)
                .AltoLista = 200
                .ColumnaDefault = 5
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 22
            End With
            txtTelefono.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormAltaClientes_Shown")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a new customer or, when a stored record is loaded, a copy of it under a new folio.
    ''' The address-free Alta(False) path is used only when a sale form passed a card and the card
    ''' box is filled. All other cases save with the address.
    ''' </summary>
    Private Sub TSInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSInsertar.Click
        Dim resultado As Boolean
        funciones.RecorrerControles(Me, True)
        ' validar is read and cleared here right after RecorrerControles, so a True value stops
        ' the save and is cleared for the next attempt.
        If validar Then
            validar = False
            Exit Sub
        End If
        ' Six characters is also the threshold at which txtTelefono_TextChanged starts the prefix
        ' search.
        If txtTelefono.Text.Length >= 6 Then
            ' insertar is True only while a record loaded by Buscarcliente is on screen, so this
            ' branch duplicates that customer.
            If insertar Then
                If ShowMessage.ShowMsg("ESTE REGISTRO YA EXISTE", "¿DESEA CREAR UNA COPIA CON UN FOLIO NUEVO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                    resultado = Alta(True)
                End If
            Else
                If Trim(txtTarjetaPuntos.Text) <> "" Then
                    ' Any active card with this number blocks the insert, before the user is asked
                    ' to confirm the data.
                    Dim existeRegistro = cnx.devolverRegistro("FormAltaCliente", "SELECT id_tarjetapuntos FROM tarjetapuntos WHERE numero='" & MySqlHelper.EscapeString(Trim(txtTarjetaPuntos.Text)) & "' AND status=1;")
                    If existeRegistro = True Then
                        ShowMessage.ShowMsg("EL NÚMERO DE TARJETA YA PERTENECE A UN CLIENTE, " & vbCrLf &
                                 "REGISTRE UNO NUEVO, POR FAVOR", ShowMsgImage.Alert)
                        txtTarjetaPuntos.Focus()
                        Exit Sub
                    End If
                End If
                If ShowMessage.ShowMsg("¿ESTAN CORRECTOS LOS DATOS DEL CLIENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                    ' Example: from FormVentaNew with TarjetaPuntos "123" and the card box filled,
                    ' only name and phone data are saved and the form closes. Opened from another
                    ' form, the same input goes through Alta(True) and the form stays open.
                    If Trim(txtTarjetaPuntos.Text) <> "" And (formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew") And TarjetaPuntos <> "" Then
                        resultado = Alta(False)
                        If resultado Then Me.Close()
                    Else
                        If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
                            resultado = Alta(True)
                            If resultado Then Me.Close()
                        Else
                            resultado = Alta(True)
                        End If
                    End If

                End If
            End If
        Else
            ShowMessage.ShowMsg("EL TELEFONO DEBE TENER AL MENOS 7 DIGITOS", ShowMsgImage.Alert)
            txtTelefono.Focus()
        End If
        ' On success the form is cleared and set up again; in the sale-form branches this still
        ' runs after Me.Close has been called.
        If resultado Then
            Finalizar(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Refuses to deactivate a customer who has any active sale on the same id and branch pair;
    ''' otherwise it asks, calls Baja and resets the form whether or not Baja succeeded.
    ''' </summary>
    Private Sub TSEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEliminar.Click
        If cnx.devolverRegistro(Me.Name, "select * from VENTA Where ID_CLIENTE = '" & MySqlHelper.EscapeString(Trim(lblIDCliente.Text)) & "' AND  ID_CLIENTESUCURSAL='" & MySqlHelper.EscapeString(Trim(lblIDClienteSuc.Text)) & "' AND STATUS = 1") Then
            ShowMessage.ShowMsg("EL CLIENTE NO PUEDE SER DADO DE BAJA,YA QUE TIENE VENTAS REGISTRADAS.", ShowMsgImage.Alert)
            Exit Sub
        ElseIf ShowMessage.ShowMsg("¿ESTA SEGURO DAR DE BAJA EL CLIENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
            If Baja() Then
                ShowMessage.ShowMsg("SE DIÓ DE BAJA CORRECTAMENTE EL CLIENTE.", ShowMsgImage.Info)
            End If
            Finalizar(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Saves changes to the loaded customer by the same branching as TSInsertar_Click, but through
    ''' Modificar. A success message and a form reset follow a successful save.
    ''' </summary>
    Private Sub TSActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSActualizar.Click
        Dim resultado As Boolean
        funciones.RecorrerControles(Me, True)
        If validar Then
            validar = False
            Exit Sub
        End If
        If Trim(txtTarjetaPuntos.Text) <> "" Then
            ' Any active card with the typed number stops the update, so the card box must hold a
            ' number not yet registered.
            Dim existeRegistro = cnx.devolverRegistro("FormAltaCliente", "SELECT id_tarjetapuntos FROM tarjetapuntos WHERE numero='" & MySqlHelper.EscapeString(Trim(txtTarjetaPuntos.Text)) & "' AND status=1;")
            If existeRegistro = True Then
                ShowMessage.ShowMsg("EL NÚMERO DE TARJETA YA PERTENECE A UN CLIENTE, " & vbCrLf &
                         "REGISTRE UNO NUEVO, POR FAVOR", ShowMsgImage.Alert)
                txtTarjetaPuntos.Focus()
                Exit Sub
            End If
        End If
        If ShowMessage.ShowMsg("¿ESTA SEGURO DE ACTUALIZAR LA INFORMACIÓN DEL CLIENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
            If Trim(txtTarjetaPuntos.Text) <> "" And (formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew") And TarjetaPuntos <> "" Then
                resultado = Modificar(False)
                If resultado Then Me.Close()
            Else
                If formularioRetorna = "FormVentaNew" Or formularioRetorna = "FormVenta" Then
                    resultado = Modificar(True)
                    If resultado Then Me.Close()
                Else
                    resultado = Modificar(True)
                End If
            End If
        End If
        If resultado Then
            ShowMessage.ShowMsg("SE ACTUALIZÓ CORRECTAMENTE.", ShowMsgImage.Info)
            Finalizar(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Returns to the sale form with whatever ids and name are on screen, even empty ones, then
    ''' clears the public hand-off fields before closing.
    ''' </summary>
    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        If formularioRetorna = "FormVentaNew" Or formularioRetorna = "FormVenta" Then
            ' These writes go to the default FormVentaNew instance, whichever of the two sale-form
            ' names was set in formularioRetorna.
            FormVentaNew.lbIDCliente.Text = lblIDCliente.Text
            FormVentaNew.lbIDClienteSuc.Text = lblIDClienteSuc.Text
            FormVentaNew.txtCliente.Text = txtNombre.Text & " " & txtApellido.Text
            FormVentaNew.txtCliente.Focus()
        End If
        TarjetaPuntos = ""
        formularioRetorna = ""
        IdCLiente = 0
        IdClienteSuc = 0
        nombreCliente = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' Inserts the on-screen customer through ClassCliente.AltaCliente and returns True unless the
    ''' user cancels, authorisation or localidad is missing, or a MySqlException is caught.
    ''' Exceptions of other types are not caught here. When conDomicilio is False the colonia and
    ''' localidad checks are skipped, but the address boxes are still copied into the object.
    ''' </summary>
    Private Function Alta(ByVal conDomicilio As Boolean) As Boolean
        Dim numero As String
        Dim ventas As ClassVenta
        Try
            If conDomicilio Then
                ' Both colonia ids empty means the colonia text was typed rather than picked from
                ' the grid, because txtColonia_TextChanged clears them on every edit. Saving such
                ' a colonia needs coordinator approval through FormAutorizaciones.
                If Trim(lblIDColonia.Text) = "" And Trim(lblIDColoniaSuc.Text) = "" Then
                    If ShowMessage.ShowMsg("LA COLONIA " & """" & Trim(txtColonia.Text) & """" & " SE DARÁ DE ALTA, NECESITA PERMISO DE COORDINADOR, ¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        FormAutorizaciones.opcion = "COORDINADOR"
                        FormAutorizaciones.ShowDialog()
                        ' FormAutorizaciones reports the result through the IDUsuarioSupervisor
                        ' pair; both still zero after the dialog means no approval, so nothing is
                        ' saved.
                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
                ' SelectedIndex below 0 means no localidad is chosen, and SelectedValue would then
                ' have no value to hand to the object.
                If cmbLocalidad.SelectedIndex < 0 Then
                    ShowMessage.ShowMsg("ES NECESARIO SELECCIONAR LA LOCALIDAD", ShowMsgImage.Alert)
                    cmbLocalidad.Focus()
                    Return False
                End If
            End If
            With cliente
                .telefono = Trim(txtTelefono.Text)
                .idSucursal = IDSucursal
                .formulario = Me.Name
                .codigopostal = Trim(txtCP.Text)
                .localidad = cmbLocalidad.SelectedValue
                .id_colonia = Trim(lblIDColonia.Text)
                .id_coloniasucursal = Trim(lblIDColoniaSuc.Text)
                .colonia = Trim(txtColonia.Text)
                .nombre = Trim(txtNombre.Text)
                .apellido = Trim(txtApellido.Text)
                .calle = Trim(txtCalle.Text)
                .numero = Trim(txtNumero.Text)
                .num_interior = Trim(txtnumInt.Text)
                .extension = Trim(txtExtension.Text)
                .detalles = Trim(txtDetalles.Text)
                .comentario = Trim(txtComentarios.Text).ToUpper
                .email = Trim(txtEmail.Text)
                .tarjetaPuntos = Trim(txtTarjetaPuntos.Text)

                ' AltaCliente returns a string that the card branch below uses as the card number
                ' to look up, and it leaves the new ids on the object for the next lines to read.
                numero = .AltaCliente(conDomicilio, "FormVentaNew")
                IdCLiente = .id_cliente
                IdClienteSuc = .id_clientesucursal
                nombreCliente = .nombre & " " & .apellido
            End With
            ' With a card, the new card's holder, balance, ids and number are loaded through
            ' ClassVenta and copied into the sale form. Without one, only the customer ids and
            ' full name are passed back.
            If Trim(txtTarjetaPuntos.Text) <> "" Then
                If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
                    ventas = New ClassVenta
                    With ventas
                        ventas.BuscarTarjeta(Trim(numero))
                        ' Passes the same card number to FormVentaNew.EliminaPuntosLista before
                        ' the card data is written into that form's fields.
                        FormVentaNew.EliminaPuntosLista(Trim(numero))
                        FormVentaNew.txtCliente.Text = .sNOMBRE
                        FormVentaNew.txtSaldo.Text = .dSALDO
                        FormVentaNew.lbIDCliente.Text = .iID_Cliente
                        FormVentaNew.lbIDClienteSuc.Text = .iID_ClienteSuc
                        FormVentaNew.lbIDTarjeta.Text = .iID_tarjeta
                        FormVentaNew.lbIDTarjetaPuntosSuc.Text = .iID_tarjetaSuc
                        FormVentaNew.num_tarjeta = .sNUMTARJETA
                    End With
                    FormVentaNew.txtTarjetaPuntos.Focus()
                    ' Focus is moved to the card box before its text is set.
                    FormVentaNew.txtTarjetaPuntos.Text = numero
                End If
            Else
                If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
                    FormVentaNew.lbIDCliente.Text = IdCLiente
                    FormVentaNew.lbIDClienteSuc.Text = IdClienteSuc
                    FormVentaNew.txtCliente.Text = nombreCliente
                    FormVentaNew.txtCliente.Focus()
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Alta()")
            ShowMessage.ShowMsg("NO SE GUARDO CORRECTAMENTE EL CLIENTE.", ShowMsgImage.Alert)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Same checks and hand-off as Alta, but it updates the customer named by the on-screen id
    ''' labels through ModificarCliente. A filled card box is then registered against that customer
    ''' with AltaMonedero. Returns False on cancellation, missing approval or localidad, or a caught
    ''' MySqlException.
    ''' </summary>
    Private Function Modificar(ByVal conDomicilio As Boolean) As Boolean
        Dim numero As String
        Try
            If conDomicilio Then
                If Trim(lblIDColonia.Text) = "" And Trim(lblIDColoniaSuc.Text) = "" Then
                    If ShowMessage.ShowMsg("LA COLONIA SE DARÁ DE ALTA, NECESITA PERMISO DE COORDINADOR.", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        FormAutorizaciones.opcion = "COORDINADOR"
                        FormAutorizaciones.ShowDialog()
                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            ShowMessage.ShowMsg("NO TIENES PERMISO PARA DAR DE ALTA UNA COLONIA", ShowMsgImage.Critical)
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
                If cmbLocalidad.SelectedIndex < 0 Then
                    ShowMessage.ShowMsg("ES NECESARIO SELECCIONAR LA LOCALIDAD", ShowMsgImage.Alert)
                    cmbLocalidad.Focus()
                    Return False
                End If
            End If
            With cliente
                .telefono = Trim(txtTelefono.Text)
                .idSucursal = IDSucursal
                .formulario = Me.Name
                ' The id labels, filled by Buscarcliente, select which customer row
                ' ModificarCliente changes; both are copied here before the update runs.
                .id_cliente = Trim(lblIDCliente.Text)
                .id_clientesucursal = Trim(lblIDClienteSuc.Text)
                .codigopostal = Trim(txtCP.Text)
                .localidad = cmbLocalidad.SelectedValue
                .id_colonia = Trim(lblIDColonia.Text)
                .id_coloniasucursal = Trim(lblIDColoniaSuc.Text)
                .colonia = Trim(txtColonia.Text)
                .nombre = Trim(txtNombre.Text)
                .apellido = Trim(txtApellido.Text)
                .calle = Trim(txtCalle.Text)
                .numero = Trim(txtNumero.Text)
                .num_interior = Trim(txtnumInt.Text)
                .extension = Trim(txtExtension.Text)
                .detalles = Trim(txtDetalles.Text)
                .comentario = Trim(txtComentarios.Text).ToUpper
                .email = Trim(txtEmail.Text)
                .tarjetaPuntos = Trim(txtTarjetaPuntos.Text)
                .ModificarCliente(conDomicilio)
                IdCLiente = .id_cliente
                IdClienteSuc = .id_clientesucursal
                nombreCliente = .nombre & " " & .apellido
            End With
            If Trim(txtTarjetaPuntos.Text) <> "" Then
                ' AltaMonedero receives the trimmed card number and the customer id pair; the
                ' string it returns is what the sale form's card box receives.
                numero = cliente.AltaMonedero(Trim(txtTarjetaPuntos.Text), Trim(lblIDCliente.Text), Trim(lblIDClienteSuc.Text), "FormAltaCliente")
                If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
                    FormVentaNew.txtTarjetaPuntos.Text = numero
                    FormVentaNew.txtTarjetaPuntos.Focus()
                End If
            Else
                If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
                    FormVentaNew.lbIDCliente.Text = IdCLiente
                    FormVentaNew.lbIDClienteSuc.Text = IdClienteSuc
                    FormVentaNew.txtCliente.Text = nombreCliente
                    FormVentaNew.txtCliente.Focus()
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Modificar()")
            ShowMessage.ShowMsg("NO SE GUARDO CORRECTAMENTE EL CLIENTE.", ShowMsgImage.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Deactivates the customer by setting STATUS to 0 and stamping ACTUALIZACION. The STATUS=1
    ''' condition means an already inactive row is left unchanged. The change is also logged to the
    ''' bitacora.
    ''' </summary>
    Private Function Baja() As Boolean
        Try
            cnx.manipuladorDatos(
                " UPDATE CLIENTE SET  STATUS = 0," &
                "  ACTUALIZACION = NOW() " &
                " WHERE ID_CLIENTE='" & MySqlHelper.EscapeString(Trim(lblIDCliente.Text)) & "'" &
                " AND ID_CLIENTESUCURSAL='" & MySqlHelper.EscapeString(Trim(lblIDClienteSuc.Text)) & "' AND STATUS=1  ; ", False)
            cnx.Bitacora(lblIDCliente.Text, "CLIENTE", "UPDATE")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Baja()")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reverses Baja by setting STATUS back to 1 for the id pair, with no condition on the current
    ''' status, and logs the change the same way.
    ''' </summary>
    Private Function Activa() As Boolean
        Try
            cnx.manipuladorDatos(
                " UPDATE CLIENTE SET  STATUS = 1," &
                "  ACTUALIZACION = NOW() " &
                " WHERE ID_CLIENTE='" & MySqlHelper.EscapeString(Trim(lblIDCliente.Text)) & "' " &
                " AND ID_CLIENTESUCURSAL='" & MySqlHelper.EscapeString(Trim(lblIDClienteSuc.Text)) & "'  ; ", False)
            cnx.Bitacora(lblIDCliente.Text, "CLIENTE", "UPDATE")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Activa()")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Loads the active customer whose id pair is in lblIDCliente and lblIDClienteSuc into the
    ''' form. It returns False at once when the id label is empty. When no active row matches, it
    ''' calls Limpiar(True), which also clears both id labels.
    ''' </summary>
    Public Function Buscarcliente() As Boolean
        If Trim(lblIDCliente.Text) <> "" Then
            Dim rs As MySqlDataReader
            Dim idColonia, idColoniaSuc As Integer
            Try
                rs = cnx.consulta(
                    " select cli.id_cliente,cli.NOMBRE , cli.APELLIDO , cli.CALLE , cli.NUMERO , t.TELEFONO , " &
                    " cli.DETALLES ,  " &
                    " cli.EMAIL , " &
                    " cli.ID_COLONIA ,CO.NOMBRE AS COLONIA,  cli.INTERIOR, cli.STATUS, cli.extension, cli.id_sucursal, cli.id_coloniasucursal,  " &
                    " cli.comentario " &
                    " from cliente cli " &
                    " inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal) " &
                    " left join colonia co on (cli.ID_COLONIA = CO.ID_COLONIA AND cli.ID_COLONIASUCURSAL = co.id_sucursal) " &
                    " WHERE cli.id_cliente='" & MySqlHelper.EscapeString(Trim(lblIDCliente.Text)) & "' " &
                    " AND cli.id_sucursal='" & MySqlHelper.EscapeString(Trim(lblIDClienteSuc.Text)) & "' AND cli.status=1 limit 1; ")
                ' Column positions follow the SELECT list: 0 id, 1 name, 2 surname, 3 street, 4
                ' number, 5 phone, 6 details, 7 email, 8 colonia id, 9 colonia name, 10 interior,
                ' 12 extension, 13 branch, 14 colonia branch, 15 comment. Column 11 is not read.
                If rs.HasRows Then
                    Buscarcliente = True
                    ' Set before txtTelefono is written below, so its TextChanged handler skips
                    ' the phone search for this programmatic change.
                    busquedaGrid = True
                    rs.Read()
                    If rs.GetValue(0) IsNot DBNull.Value Then lblIDCliente.Text = rs.GetValue(0)
                    If rs.GetValue(13) IsNot DBNull.Value Then lblIDClienteSuc.Text = rs.GetValue(13)
                    If rs.GetValue(14) IsNot DBNull.Value Then idColoniaSuc = rs.GetValue(14)
                    If rs.GetValue(1) IsNot DBNull.Value Then txtNombre.Text = rs.GetValue(1)
                    If rs.GetValue(2) IsNot DBNull.Value Then txtApellido.Text = rs.GetValue(2)
                    If rs.GetValue(3) IsNot DBNull.Value Then txtCalle.Text = rs.GetValue(3)
                    If rs.GetValue(4) IsNot DBNull.Value Then txtNumero.Text = rs.GetValue(4)
                    If rs.GetValue(6) IsNot DBNull.Value Then txtDetalles.Text = rs.GetValue(6)
                    If rs.GetValue(7) IsNot DBNull.Value Then txtEmail.Text = rs.GetValue(7)
                    ' The colonia ids are held in locals because writing txtColonia next fires
                    ' txtColonia_TextChanged, which clears the id labels; they are written back
                    ' after the reader closes.
                    If rs.GetValue(8) IsNot DBNull.Value Then idColonia = rs.GetValue(8)
                    ' Raised immediately before txtColonia is assigned so only that assignment
                    ' bypasses the colonia search.
                    busquedaColonia = True
                    If rs.GetValue(9) IsNot DBNull.Value Then txtColonia.Text = rs.GetValue(9)
                    If rs.GetValue(10) IsNot DBNull.Value Then txtnumInt.Text = rs.GetValue(10)
                    If rs.GetValue(12) IsNot DBNull.Value Then txtExtension.Text = rs.GetValue(12)
                    insertar = True
                    If rs.GetValue(5) IsNot DBNull.Value Then txtTelefono.Text = rs.GetValue(5)
                    If rs.GetValue(15) IsNot DBNull.Value Then txtComentarios.Text = rs.GetValue(15)
                End If
                ' The reader is closed and the connection released before BuscarCP or Limpiar run
                ' their own lookups.
                rs.Close()
                cnx.Desconecta()
                If Buscarcliente Then
                    lblIDColonia.Text = idColonia
                    lblIDColoniaSuc.Text = idColoniaSuc
                    ' With the colonia ids restored, BuscarCP refills the postal code and
                    ' localidad that the colonia TextChanged handler cleared.
                    BuscarCP()
                    MostrarBotones(True)
                Else
                    Limpiar(True)
                End If
            Catch ex As MySqlException
                cnx.Log(ex.Message, Me.Name, "Buscarcliente()")
                ShowMessage.ShowMsg("NO SE CARGARON CORRECTAMENTE LOS DATOS DEL CLIENTE", ShowMsgImage.Critical)
            End Try
        Else
            Buscarcliente = False
        End If
    End Function
    ''' <summary>
    ''' Resets the form after a finished insert, update or deactivation by clearing it and repeating
    ''' the Shown setup, leaving focus on the phone box for the next search.
    ''' </summary>
    Private Sub Finalizar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Limpiar()
        FormAltaClientes_Shown(sender, e)
        txtTelefono.Focus()
    End Sub
    ''' <summary>
    ''' Clears the entry boxes and id labels and returns to insert mode. The ID argument only sets
    ''' txtTelefono's marker while RecorrerControles runs, because it is reset to 0 further down.
    ''' </summary>
    Private Sub Limpiar(Optional ByVal ID As Boolean = False)
        ' The working table is replaced by the shared ModuloVariablesGlobales table on every
        ' clear.
        tablaClientes = ModuloVariablesGlobales.tableClientes
        txtTelefono.Enabled = True
        If ID = False Then
            txtTelefono.AccessibleName = 0
        Else
            txtTelefono.AccessibleName = 1
        End If
        funciones.RecorrerControles(Me, False)
        ' The 0/1 markers on the card and address boxes are set opposite to each other. When a
        ' sale form passed a card, the card box gets 0 and read-only, and the address boxes get 1.
        ' In every other case the card box is editable and emptied, and the address boxes get 0.
        If formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew" Then
            If Trim(TarjetaPuntos) <> "" Then
                txtTarjetaPuntos.AccessibleName = 0
                txtColonia.AccessibleName = 1
                txtNumero.AccessibleName = 1
                txtCP.AccessibleName = 1
                txtCalle.AccessibleName = 1
                txtTarjetaPuntos.ReadOnly = True
            Else
                txtTarjetaPuntos.AccessibleName = 1
                txtColonia.AccessibleName = 0
                txtNumero.AccessibleName = 0
                txtCP.AccessibleName = 0
                txtCalle.AccessibleName = 0
                txtTarjetaPuntos.ReadOnly = False
                txtTarjetaPuntos.Text = ""
            End If
        Else
            txtTarjetaPuntos.AccessibleName = 1
            txtColonia.AccessibleName = 0
            txtNumero.AccessibleName = 0
            txtCP.AccessibleName = 0
            txtCalle.AccessibleName = 0
            txtTarjetaPuntos.ReadOnly = False
            txtTarjetaPuntos.Text = ""
        End If


        ' From here on the markers are the same whatever the caller: phone 0, and email, surname,
        ' extension, details and comments 1.
        txtTelefono.AccessibleName = 0
        txtEmail.AccessibleName = 1
        txtApellido.AccessibleName = 1
        txtExtension.AccessibleName = 1
        txtDetalles.AccessibleName = 1
        txtComentarios.AccessibleName = 1
        lblIDCliente.Text = ""
        lblIDColonia.Text = ""
        lblIDClienteSuc.Text = ""
        lblIDColoniaSuc.Text = ""
        insertar = False
        MostrarBotones(False)
        ' The localidad combo is refilled so an earlier selection does not carry over to the next
        ' customer.
        cnx.LlenarCombo("select * from ciudad where status=1;", cmbLocalidad, "ciudad", "id_ciudad")
        txtEmail.Text = ""
        txtExtension.Text = ""
        txtApellido.Text = ""
        txtDetalles.Text = ""
        txtIDClienteSuc.Text = ""
        txtComentarios.Text = ""
        busquedaGrid = False
    End Sub
    ''' <summary>
    ''' Update is shown only while a loaded record is on screen and Insert only while it is not; the
    ''' deactivate button is hidden in both states.
    ''' </summary>
    Private Sub MostrarBotones(ByVal Mostrar As Boolean)
        TSActualizar.Visible = Mostrar
        TSEliminar.Visible = False
        TSInsertar.Visible = Not Mostrar
    End Sub
    Private Sub txtTelefono_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelefono.KeyDown
        ' F1 in the phone box opens the full customer list, the same as the search button.
        If e.KeyCode = Keys.F1 Then
            btnBuscarProveedor_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Each keystroke in the phone box goes through the shared ClassFunciones filters; the
    ''' postal-code handler below applies the same three.
    ''' </summary>
    Private Sub txtTelefono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefono.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtTelefono.Text, e)
        funciones.SoloNumeros(e)
    End Sub
    Private Sub txtCP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCP.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtCP.Text, e)
        funciones.SoloNumeros(e)
    End Sub
    Private Sub btnNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Limpiar()
        txtTelefono.Focus()
    End Sub
    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNombre.Text, e)
        funciones.SoloLetras(e)
    End Sub
    Private Sub txtApellido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApellido.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtApellido.Text, e)
        funciones.SoloLetras(e)
    End Sub
    Private Sub txtCalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalle.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCalle.Text, e)
    End Sub
    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub
    Private Sub txtDetalles_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetalles.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtDetalles.Text, e)
    End Sub
    ''' <summary>
    ''' When VerificarCorreo returns True for a non-empty address, focus is put back on the email
    ''' box.
    ''' </summary>
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        If Trim(txtEmail.Text) <> "" Then
            Dim valido As Boolean
            valido = funciones.VerificarCorreo(Trim(txtEmail.Text))
            If valido = True Then
                txtEmail.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists every active customer, newest first, and lets the user pick one into lblIDCliente and
    ''' txtIDClienteSuc. When a branch id comes back it is copied to the label the lookup reads, and
    ''' the record is loaded.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarTelefono.Click
        ClassBusquedas.MuestraCliente(cnx.DataTable(" select id_cliente as NUM,cli.NOMBRE , cli.APELLIDO , cli.CALLE , cli.NUMERO , UPPER(CO.NOMBRE) AS COLONIA, t.TELEFONO ,  cli.DETALLES ,  cli.EMAIL , cli.INTERIOR, cli.id_sucursal as SUC FROM cliente CLI  INNER JOIN TELEFONO T ON (T.ID_TELEFONO = CLI.ID_TELEFONO AND t.id_sucursal = cli.id_telefonosucursal) LEFT JOIN COLONIA CO ON (CLI.ID_COLONIA = CO.ID_COLONIA AND cli.id_coloniasucursal = co.id_sucursal) WHERE CLI.STATUS=1 order by cli.id_cliente desc"), lblIDCliente, txtIDClienteSuc, 0, 10, Me, 5)
        If txtIDClienteSuc.Text.Length > 0 Then
            lblIDClienteSuc.Text = txtIDClienteSuc.Text
            Buscarcliente()
        End If
    End Sub
    Private Sub Mostrar()
    End Sub
    ''' <summary>
    ''' Any edit, including a programmatic one, clears the colonia ids and postal code, so a name
    ''' typed by hand is never saved with an earlier colonia's ids. With busquedaColonia False and
    ''' text present, it lists active colonias whose name contains the text, with their city and
    ''' postal code.
    ''' </summary>
    Private Sub txtColonia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColonia.TextChanged
        Try
            lblIDColonia.Text = ""
            lblIDColoniaSuc.Text = ""
            txtCP.Text = ""
            If busquedaColonia = False Then
                With mClassProveedor
                    If txtColonia.Text.Length > 0 Then
                        .LlenarGrid(cnx.DataTable(" SELECT ID_COLONIA as NUM, c.id_sucursal, upper(NOMBRE) AS COLONIA, CI.CIUDAD,CP FROM colonia C " &
                        " INNER JOIN CP ON (CP.ID_CP = C.ID_CP AND c.id_cpsucursal = cp.id_sucursalalta) " &
                        " INNER JOIN ciudad ci on (ci.id_ciudad = cp.id_ciudad) " &
                        " WHERE C.STATUS=1 and NOMBRE LIKE '%" & MySqlHelper.EscapeString(Trim(txtColonia.Text)) & "%' ; "))
                        ' Columns 0 and 1 carry the colonia id pair; they are hidden so the list
                        ' shows only name, city and postal code.
                        .m_DataGridView.Columns(0).Visible = False
                        .m_DataGridView.Columns(1).Visible = False
                        .showList()
                    Else
                        lblIDColonia.Text = ""
                        lblIDColoniaSuc.Text = ""
                        txtCP.Text = ""
                    End If
                End With
            End If
            ' The flag is cleared after every change, so it skips the search for only one
            ' assignment.
            busquedaColonia = False
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user keep typing while the colonia grid has focus. Letters, digits and spaces are
    ''' appended to txtColonia, and Backspace removes the last character, for example "LOMAS"
    ''' becomes "LOMA". Each change reruns the colonia search.
    ''' </summary>
    Private Sub DataGridBusquedaProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaProveedor.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtColonia.Text = txtColonia.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtColonia.Text.Length > 0 Then
                    txtColonia.Text = Mid(txtColonia.Text, 1, Len(txtColonia.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtColonia.Text = txtColonia.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the postal code and localidad for the colonia id pair in the labels, through the
    ''' shared ClassCliente object, and writes them into txtCP and the combo. It needs both labels
    ''' set first.
    ''' </summary>
    Public Sub BuscarCP()
        With cliente
            .id_colonia = lblIDColonia.Text
            .id_coloniasucursal = lblIDColoniaSuc.Text
            .formulario = "FormAltaCliente"
            .BuscarCP()
            txtCP.Text = .codigopostal
            cmbLocalidad.SelectedValue = .localidad
        End With
    End Sub
    ''' <summary>
    ''' When the form was opened from a sale form, Enter in the email box saves without the mouse:
    ''' it inserts when no customer id is loaded and updates when one is. This happens only when
    ''' txtColonia's marker is 1, which Limpiar sets when a card was passed in.
    ''' </summary>
    Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtEmail.Text, e)
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If (formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew") And Trim(lblIDCliente.Text = "") Then
                If txtColonia.AccessibleName = 1 Then
                    TSInsertar.PerformClick()
                End If
            ElseIf (formularioRetorna = "FormVenta" Or formularioRetorna = "FormVentaNew") And Trim(lblIDCliente.Text <> "") Then
                If txtColonia.AccessibleName = 1 Then
                    TSActualizar.PerformClick()
                End If
            End If
        End If
    End Sub
    Private Sub txtnumInt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub
    Private Sub txtColonia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColonia.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtColonia.Text, e)
    End Sub
    ''' <summary>
    ''' Once the phone box holds six or more characters, it lists active customers whose phone
    ''' starts with that text, unless a record load raised busquedaGrid. The flag is then cleared so
    ''' the next edit searches again.
    ''' </summary>
    Private Sub txtTelefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        With mClassBuscaTel
            If txtTelefono.Text.Length >= 6 And busquedaGrid = False Then
                .LlenarGrid(cnx.DataTable(" select id_cliente, cli.id_sucursal, cli.NOMBRE , cli.APELLIDO , cli.CALLE , cli.NUMERO , CO.NOMBRE AS COLONIA, t.TELEFONO ,  cli.DETALLES ,  cli.EMAIL , cli.INTERIOR  from cliente cli   inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal)   LEFT join colonia co on (cli.ID_COLONIA = CO.ID_COLONIA AND cli.id_coloniasucursal = co.id_sucursal)  WHERE t.TELEFONO LIKE '" & MySqlHelper.EscapeString(Trim(txtTelefono.Text)) & "%' AND CLI.STATUS=1;"))
                ' Columns 0 and 1 are the customer id and branch; they are hidden but stay in the
                ' grid's data.
                .m_DataGridView.Columns(0).Visible = False
                .m_DataGridView.Columns(1).Visible = False
                .showList()
            End If
        End With
        busquedaGrid = False
    End Sub
    ''' <summary>
    ''' Returns a new table with the same columns as dt, holding the rows that match filter in sort
    ''' order. For example, filter "STATUS=1" with sort "NOMBRE" gives the active rows by name. With
    ''' no matches the result keeps the schema and has zero rows.
    ''' </summary>
    Public Function SelectDataTable(ByVal dt As DataTable, ByVal filter As String, ByVal sort As String) As DataTable
        Dim dtResult As DataTable = dt.Clone
        ' ImportRow is needed because a DataRow already belongs to dt and cannot be added directly
        ' to another table.
        For Each dr As DataRow In dt.Select(filter, sort)
            dtResult.ImportRow(dr)
        Next
        Return dtResult
    End Function
    ''' <summary>
    ''' Lets digits and Backspace typed into the phone grid edit txtTelefono, which reruns the
    ''' prefix search; other keys are ignored.
    ''' </summary>
    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GridBuscaTelefono.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) Then
                txtTelefono.Text = txtTelefono.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtTelefono.Text.Length > 0 Then
                    txtTelefono.Text = Mid(txtTelefono.Text, 1, Len(txtTelefono.Text) - 1)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "GridBuscaTelefono_KeyPress")
        End Try
    End Sub

    Private Sub cmbLocalidad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLocalidad.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtNumero_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtNumero.Text, e)
        funciones.SinComillas(txtNumero.Text, e)
    End Sub

    Private Sub txtnumInt_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumInt.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtnumInt.Text, e)
    End Sub

    Private Sub txtExtension_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExtension.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtExtension.Text, e)
    End Sub

    ''' <summary>
    ''' Enter in the card box moves focus to txtCalle, skipping the address fields between them.
    ''' Unlike the other boxes, this handler does not call funciones.TAB.
    ''' </summary>
    Private Sub txtTarjetaPuntos_KeyPress( sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs ) Handles txtTarjetaPuntos.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtCalle.Focus()
        End If
        funciones.SinPunto( txtTarjetaPuntos.Text, e )
        funciones.SoloNumeros( e )
    End Sub

    ''' <summary>
    ''' Clears the public hand-off fields on every close, including closes that happen after a
    ''' successful save, so the next opening starts without a leftover caller or card.
    ''' </summary>
    Private Sub FormAltaClientes_FormClosing( sender As Object, e As System.Windows.Forms.FormClosingEventArgs ) Handles Me.FormClosing
        TarjetaPuntos = ""
        formularioRetorna = ""
        IdCLiente = 0
        IdClienteSuc = 0
        nombreCliente = ""
    End Sub

    ''' <summary>
    ''' Escape behaves like the exit button. F9 runs whichever of Insert or Update is both visible
    ''' and enabled, with Insert checked first.
    ''' </summary>
    Private Sub FormAltaClientes_KeyDown( sender As Object, e As System.Windows.Forms.KeyEventArgs ) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                TSSalir_Click( sender, e )
            ElseIf e.KeyCode = Keys.F9 Then
                If TSInsertar.Visible And TSInsertar.Enabled Then
                    TSInsertar_Click( sender, e )
                ElseIf TSActualizar.Visible And TSActualizar.Enabled Then
                    TSActualizar_Click( sender, e )
                End If
            End If
        Catch ex As Exception
            cnx.Log( ex.Message, Me.Name, "FormCargarComprasManual_KeyDown" )
        End Try
    End Sub

    ''' <summary>
    ''' Gives each entry box the empty menu in place of its default right-click menu.
    ''' </summary>
    Private Sub quitarClickDerecho()
        txtTelefono.ContextMenuStrip = contextmenusts
        txtDetalles.ContextMenuStrip = contextmenusts
        txtComentarios.ContextMenuStrip = contextmenusts
        txtNombre.ContextMenuStrip = contextmenusts
        txtApellido.ContextMenuStrip = contextmenusts
        txtCalle.ContextMenuStrip = contextmenusts
        txtColonia.ContextMenuStrip = contextmenusts
        txtNumero.ContextMenuStrip = contextmenusts
        txtExtension.ContextMenuStrip = contextmenusts
        txtCP.ContextMenuStrip = contextmenusts
        txtTarjetaPuntos.ContextMenuStrip = contextmenusts
        txtEmail.ContextMenuStrip = contextmenusts
        txtnumInt.ContextMenuStrip = contextmenusts
    End Sub

    ''' <summary>
    ''' The context menus are swapped once at load, because Finalizar reruns only the Shown setup
    ''' and never this handler.
    ''' </summary>
    Private Sub FormAltaClientes_Load( sender As Object, e As System.EventArgs ) Handles Me.Load
        quitarClickDerecho()
    End Sub
End Class
