' Records stock received into the current branch from another branch chosen in a combo. The user
' picks articles through a live search grid and adds them to DataGridCompra, each with the latest
' recorded unit price. Saving goes from the motive dialog in MostrarMotivo to AltaTraspasoEntrada.
' That method writes a header through the shared compra object, then for each row writes price,
' detail and inventory changes, logs an event and prints a ticket. If any row fails after the
' header exists, the header and its movements are disabled and the stock already added is taken
' back. Branch, user and event ids come from ModuloVariablesGlobales throughout.
Imports MySql.Data.MySqlClient

Public Class FormTraspasoEntradaManual
    ''' <summary>
    ''' One instance carries the header fields into AltaTraspasoEntrada and is then reloaded with
    ''' each row's article, quantities and price before that row's calls.
    ''' </summary>
    Private compra As New ClassCompra
    ''' <summary>
    ''' Used only in AgregarArticulo, to hold the article id and quantity while the duplicate check
    ''' runs.
    ''' </summary>
    Private venta As New ClassVenta
    Private inventario As New ClassInventario
    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones
    ''' <summary>
    ''' Its columns are created lazily by CrearArticuloVentaPrecioTable, which runs at the start of
    ''' every save.
    ''' </summary>
    Private ArticuloVentaPrecioTable As New DataTable("ArticuloVentaPrecioTable")
    Private bSucursal As Boolean
    ''' <summary>
    ''' Live search helper created in Iniciar and bound to txtNombreArticulo and
    ''' DataGridBusquedaCodigo; txtNombreArticulo_TextChanged refills it.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    Private WithEvents mClassVentaCancelada As BusquedaGrid

#Region "Inicio"
    ''' <summary>
    ''' Load runs Iniciar; the Shown handler later clears the form again once it is visible.
    ''' </summary>
    Private Sub FormVentasInternas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Iniciar()
    End Sub
    Public Sub CrearArticuloVentaPrecioTable()
        Try

            ' Without this guard a second save in the same session would call Columns.Add with
            ' names that already exist, and DataTable throws on a duplicate column name.
            If Not ArticuloVentaPrecioTable.Columns.Contains("ID_COMPRAPRECIOARTICULO") Then

                With ArticuloVentaPrecioTable
                    .Columns.Add("ID_VENTAINTERNADETALLE", Type.GetType("System.Int32"))
                    .Columns.Add("ID_COMPRAPRECIOARTICULO", Type.GetType("System.String"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.String"))
                    .Columns.Add("PRECIOUNITARIO", Type.GetType("System.String"))
                    .Columns.Add("PRECIOTOTAL", Type.GetType("System.String"))
                    .Columns.Add("ID_SUCURSAL", Type.GetType("System.String"))
                End With
            End If
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, "CrearArticuloVentaPrecioTable", "CrearArticuloVentaPrecioTable")
        Catch ex As Exception
            cnx.Log(ex.Message, "CrearArticuloVentaPrecioTable", "CrearArticuloVentaPrecioTable")
        End Try
    End Sub
    Private Sub Iniciar()
        Try
            ' Limpiar can run before mClassArticulo exists because clearing txtNombreArticulo
            ' fires TextChanged with empty text, and that branch never touches the helper.
            Limpiar()
            LlenaComboSucursal()
            mClassArticulo = New BusquedaGrid
            With mClassArticulo
                .Iniciar(txtNombreArticulo, DataGridBusquedaCodigo)
                .AltoLista = 400
                ' Index 1 of the table returned by DataTableArticulos is NOMBRE (after NUM).
                .ColumnaDefault = 1
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 21
            End With

        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "Iniciar")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Iniciar")

        End Try
    End Sub
    Private Sub LlenaComboSucursal()
        Try
            ' The current branch is excluded, so a transfer can only come from another active
            ' branch that has VENTA=1. The combo shows NOMBRE and its SelectedValue is
            ' ID_SUCURSAL, which the save reads for the header.
            cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL <> " & ModuloVariablesGlobales.IDSucursal & " and VENTA=1;", ComboSucursal, "NOMBRE", "ID_SUCURSAL")
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "LlenaComboSucursal")
        End Try
    End Sub
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
#End Region
#Region "Cuenta"
    Private Sub AgregarArticulo()
        Dim Precio As Decimal = 0
        Dim Total As Decimal = 0
        Try
            ' The validation pass signals failure through the global validar flag. The flag is
            ' reset here so the next attempt starts clean.
            funciones.RecorrerControles(GroupArticulos, True)
            If ModuloVariablesGlobales.validar Then
                ModuloVariablesGlobales.validar = False
                Exit Sub
            End If
            With venta
                .iID_ARTICULO = lblIDArticulo.Text
                ' Only one grid row per article is allowed. A repeat only shows an alert and
                ' leaves the existing row unchanged.
                If funciones.BuscarTextoGrid(.iID_ARTICULO, "ID_ARTICULO", DataGridCompra) = False Then
                    .dCANTIDAD = txtCantidad.Text

                    With inventario
                        .iID_ARTICULO = lblIDArticulo.Text
                    End With
                    ' The price is the newest unit price recorded for the article in this branch,
                    ' or 0 when there is none.
                    Precio = RegresaCosto()
                    ' For example, 4 units at a price of 2.5 give a Total of 10.
                    Total = Precio * CDec(txtCantidad.Text)

                    With DataGridCompra.Rows
                        ' The cell order is id, name, quantity, unit, total, price. Column indexes
                        ' 2, 4 and 5 are used by the grid edit handlers, so this order must match
                        ' the grid's columns.
                        .Add(
                          lblIDArticulo.Text,
                          txtNombreArticulo.Text,
                          CDec(txtCantidad.Text),
                          txtUnidad.Text,
                          Total,
                          Precio)
                    End With

                    ' The same sweep with False that Limpiar uses, run here on the article group
                    ' so the next article can be entered.
                    funciones.RecorrerControles(GroupArticulos, False)
                Else
                    ShowMessage.ShowMsg("EL ARTÍCULO YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
                End If
                txtNombreArticulo.Focus()
            End With

        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "AgregarArticulo")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AgregarArticulo")
        End Try
    End Sub
    Private Sub btnBusquedaArticulo_Click(sender As Object, e As EventArgs) Handles btnBusquedaArticulo.Click
        Try
            ' The search dialog fills lblIDArticulo and txtNombreArticulo from the full,
            ' unfiltered article table.
            ClassBusquedas.MuestraArticulo(DataTableArticulos(), lblIDArticulo, txtNombreArticulo, 0, 1, Me, 5)

            ' The unit is looked up only when the dialog actually returned an id.
            If lblIDArticulo.Text.Length > 0 Then
                MostrarUnidad(lblIDArticulo.Text)
            End If
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "btnBusquedaArticulo_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBusquedaArticulo_Click")
        End Try
    End Sub
    Public Sub MostrarUnidad(ByVal ID_Articulo As Integer)
        Try
            Dim Unidad As String
            Unidad = cnx.DevolverCAMPO(Name, " select UNIDAD from ARTICULO A inner join UNIDAD U ON  " & _
                                       " (A.ID_UNIDAD = U.ID_UNIDAD) WHERE ID_ARTICULO = " & ID_Articulo & ";")
            ' An empty result leaves whatever unit is already shown.
            If Unidad.Length > 0 Then
                txtUnidad.Text = Unidad
            End If
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "MostrarUnidad")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "MostrarUnidad")
        End Try
    End Sub
    'Régrala el precio de un articulo y lo convierte en decimal
    Private Function RegresaCosto() As Decimal
        Dim precio As String
        Try

            ' Of the prices recorded for this article in the current branch, only the newest by
            ' FECHAALTA is returned, because of ORDER BY ... DESC LIMIT 1.
            precio = cnx.DevolverCAMPO(Name, "select PRECIOUNITARIO from compraprecioarticulo  where id_Articulo =" & lblIDArticulo.Text &
                                       " and   ID_SUCURSAL =" & ModuloVariablesGlobales.IDSucursal & " ORDER BY FECHAALTA DESC LIMIT 1 ")


            ' An empty result would make CDec fail, so it becomes 0. Only MySqlException is caught
            ' here; other errors surface in AgregarArticulo's handler, and no row is added.
            If precio.Length = 0 Then
                precio = 0
            End If

            Return CDec(precio)
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "RegresaCosto")
            Return 0
        End Try


    End Function
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Runs TAB first and then the numeric filter on the same key event.
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

#End Region
#Region "Adicionales"
    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        ' Saving always passes through the motive dialog, so every save is tied to an event type
        ' and motive.
        MostrarMotivo()
    End Sub
    Private Sub MostrarMotivo(Optional _Cancelar As Boolean = False)
        Try
            ' The event types offered are those whose clave equals this form's Name, so the logged
            ' event matches this screen.
            FormMotivoSucesos.llenadoCombos("Select id_tiposuceso as ID, descripcion From tipo_suceso Where clave = '" & Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'",
                                            "Select id_motivo as ID, motivo as descripcion From sucesos_motivos ")
            If _Cancelar Then
                FormMotivoSucesos.Titulo = "Motivo de la cancelación del Traspaso de Entrada Manual"
            Else
                FormMotivoSucesos.Titulo = "Motivo del Traspaso de Entrada Manual"
            End If

            ' The dialog is modal. Execution continues only after it closes and its choice is
            ' reflected in the global Sucesos flag.
            FormMotivoSucesos.ShowDialog()

            If ModuloVariablesGlobales.Sucesos Then
                ' On the screen path, production is reset first and True is passed, so each saved
                ' row is also added to the production tally.
                If (funciones.verificarUsaPantalla) Then

                    funciones.resetearProduccionSucursal(61)
                    guardarOcancelar(_Cancelar, True)
                Else
                    guardarOcancelar(_Cancelar, False)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "MostrarMotivo")
            ShowMessage.ShowMsg("Error al cargar la información", ShowMsgImage.Alert)
        End Try
    End Sub
    Private Sub guardarOcancelar(_Cancelar As Boolean, ByVal bUsaPantalla As Boolean)

        If _Cancelar Then
        Else

            ' Forwards the screen flag so AltaTraspasoEntrada knows whether to tally produced
            ' quantities.
            AltaTraspasoEntrada(bUsaPantalla)
        End If
    End Sub
    Private Sub Limpiar()
        Try
            txtIDCompra.AccessibleName = 0
            ' txtIDCompra's AccessibleName is 0 while the sweep runs over the whole form and is
            ' set back to 1 right after.
            funciones.RecorrerControles(Me, False)
            txtIDCompra.AccessibleName = 1
            lblID.Text = ""
            ' The next folio is reloaded after the sweep so the id box shows a current value
            ' rather than a cleared one.
            MostrarID()
            txtNombreArticulo.Focus()
            MostrarBotones()
            BloquearArticulo()
            ' The grid is emptied last, after the Save button is shown again and the article
            ' inputs are unlocked.
            DataGridCompra.Rows.Clear()
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "Limpiar")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Limpiar")
        End Try
    End Sub
#End Region
#Region "Crud Enanos"
#Region "Agregar"

    ''' <summary>
    ''' Creates one transfer header, then processes rows in grid order. For each row it ensures an
    ''' inventory record exists, writes price and detail, adds stock, and counts the row in
    ''' Guardados. Success logs an event, prints and clears the form. Any thrown error is caught,
    ''' and the block after Try compares Guardados with the row count to decide on a rollback.
    ''' </summary>
    Private Sub AltaTraspasoEntrada(Optional ByVal bUsaPantalla As Boolean = False)

        Dim IDCompraArticulo As Integer = 0
        Dim ArticulosAfectados As String = ""
        Dim IDVentaInterna As Integer
        Dim CriterioAceptacion As Integer
        Dim Guardados As Integer



        Try
            ' An empty grid only shows a message, and nothing is written.
            If DataGridCompra.RowCount > 0 Then
                If ShowMessage.ShowMsg("¿ESTA SEGURO DE GUARDAR EL TRASPASO " & vbCrLf &
                                    "DE ENTRADA DE LA SUCURSAL " & ComboSucursal.Text & " ?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    CrearArticuloVentaPrecioTable()

                    With compra

                        ' Both the sale-branch and the internal-sale-branch fields take the
                        ' selected source branch.
                        .iID_SUCURSALVENTA = ComboSucursal.SelectedValue
                        .sDETALLE = txtDetalles.Text
                        .iID_VENTAINTERNASUCURSAL = ComboSucursal.SelectedValue

                        ' The return value is the new header id; a value of 0 or less means the
                        ' header was not created.
                        IDVentaInterna = .AltaTraspasoEntrada

                        ' The per-row work, event log, ticket and reset all depend on a positive
                        ' header id; otherwise an alert is shown and the grid is kept.
                        If IDVentaInterna > 0 Then

                            For Each Elerow As DataGridViewRow In DataGridCompra.Rows
                                .iID_ARTICULO = Elerow.Cells("ID_ARTICULO").Value
                                ' Builds a comma list, e.g. "12,15," for two rows, which is
                                ' trimmed to "12,15" after the loop.
                                ArticulosAfectados = ArticulosAfectados & .iID_ARTICULO & ","

                                ' AumentoInventario only updates an existing row, so a branch that
                                ' never stocked this article first gets a record that starts at
                                ' EXISTENCIA 0.
                                If Not cnx.devolverRegistro(Name, "select * from inventario where ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal &
                                   "   AND ID_ARTICULO = " & .iID_ARTICULO & "  ") Then
                                    cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET " _
                                & " ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", " _
                                 & " ID_ARTICULO = " & .iID_ARTICULO & ", " _
                                 & " EXISTENCIA = 0, " _
                                & " ID_TIPOSALIDA =1, " _
                                  & " REORDEN = 1, " _
                                  & " MINIMO = 1, " _
                                 & " MAXIMO = 1, " _
                                 & " STATUS = 1, " _
                                 & " FECHAALTA = NOW(), " _
                                  & " RECORDAR = 1;", False)


                                End If

                                .iID_COMPRAINTERNA = IDVentaInterna
                                ' Total and received quantity are both the full grid quantity; a
                                ' manual entry has no partial receipt.
                                .dCANTIDADTOTAL = Elerow.Cells("CANTIDAD").Value
                                .dCANTIDADENTRADA = Elerow.Cells("CANTIDAD").Value
                                .dPRECIOUNITARIO = Elerow.Cells("PRECIOUNITARIO").Value
                                .iID_COMPRAINTERNASUCURSAL = ModuloVariablesGlobales.IDSucursal
                                ' A zero id means the price record failed. Throwing jumps to the
                                ' catch before stock is touched, so Guardados stays short of the
                                ' row count and the rollback below runs.
                                IDCompraArticulo = .AltaPrecioArticulo(2)
                                If IDCompraArticulo = 0 OrElse Not .AltaCompraManual(IDCompraArticulo) Then Throw New Exception("NO SE GUARDÓ EL ARTÍCULO " & .iID_ARTICULO)
                                ' Stock is added only after both the price and the detail record
                                ' succeeded, so every row counted in Guardados has had its stock
                                ' raised.
                                AumentoInventario(CInt(.iID_ARTICULO), CDbl(Elerow.Cells("CANTIDAD").Value))
                                Guardados += 1
                                ' Produced quantities are summed only on the screen path chosen in
                                ' MostrarMotivo.
                                If Elerow.Cells("ID_ARTICULO").Value And bUsaPantalla Then
                                    funciones.sumarArticuloProducido(CInt(Elerow.Cells("ID_ARTICULO").Value), CDbl(Elerow.Cells("CANTIDAD").Value))
                                End If

                            Next

                            ArticulosAfectados = ArticulosAfectados.TrimEnd(",")
                        Else
                            ShowMessage.ShowMsg("ERROR AL GUARDAR EL TRASPASO DE ENTRADA", ShowMsgImage.Alert)
                            ' Leaving here skips the rollback, and the grid is kept for another
                            ' attempt.
                            Exit Sub
                        End If

                        ' The acceptance criterion comes from the event type picked in the motive
                        ' dialog.
                        CriterioAceptacion = cnx.DevolverCAMPO(Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & ModuloVariablesGlobales.SucesosID)

                        cnx.GuardarSuceso(ModuloVariablesGlobales.IDSucursal, "PUNTO DE VENTA", Name,
                                                    "GUARDAR TRASPASO DE ENTRADA MANUAL",
                                                    CriterioAceptacion, ModuloVariablesGlobales.IDSucesosMotivo, "TRASPASO DE ENTRADA MANUAL " &
                                                    "DE: " & ComboSucursal.Text & " A: " & ModuloVariablesGlobales.nombreSuc,
                                                    ModuloVariablesGlobales.IDUsuario,
                                                    ModuloVariablesGlobales.IDUsuarioSucursal, 0)
                        ' Printing reads the saved rows back from the database by header id, so it
                        ' must follow the loop.
                        Imprimir(IDVentaInterna)
                        ShowMessage.ShowMsg("TRASPASO DE ENTRADA GUARDADO CORRECTAMENTE", ShowMsgImage.Info)
                        ' Clearing happens only on success; on failure the grid keeps the user's
                        ' rows.
                        Limpiar()

                    End With
                End If
            Else
                ShowMessage.ShowMsg("DEBE AGREGAR AL MENOS 1 ARTÍCULO " & vbCrLf &
                                              "AL TRASPASO PARA PODER GUARDARLO", ShowMsgImage.Alert)
            End If

        Catch myEx As MySqlException
            ' A MySqlException is logged but, unlike the general case below, records no error
            ' event.
            cnx.Log(myEx.Message, Name, "AltaCompraInterna()")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AltaCompra")

            ' The failure is still logged as an event, with the exception text as its description.
            CriterioAceptacion = cnx.DevolverCAMPO(Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & ModuloVariablesGlobales.SucesosID)
            cnx.GuardarSuceso(ModuloVariablesGlobales.IDSucursal, "PUNTO DE VENTA", Name,
                                              "ERROR GUARDAR TRASPASO DE ENTRADA MANUAL",
                                              CriterioAceptacion, ModuloVariablesGlobales.IDSucesosMotivo, "ERROR TRASPASO DE ENTRADA MANUAL DE: " & ex.Message,
                                              ModuloVariablesGlobales.IDUsuario,
                                              ModuloVariablesGlobales.IDUsuarioSucursal, 0)
        End Try
        ' A row that failed after the header was created cancels the transfer and its movement,
        ' and takes back the stock its earlier rows added.
        If IDVentaInterna > 0 And Guardados < DataGridCompra.RowCount Then
            ' LEFT JOIN lets the header be disabled even when it has no movement rows yet. The
            ' header id and branch are bound as parameters.
            Dim cmd As MySqlCommand = cnx.creadorSentencia("UPDATE comprainterna ci LEFT JOIN inventariomovimiento im ON (im.id_tabla = ci.id_comprainterna AND im.tabla = 'COMPRAINTERNA' AND im.id_sucursal = ci.id_sucursal) " &
                                                           "SET ci.status = 0, ci.actualizacion = NOW(), im.status = 0, im.actualizacion = NOW() WHERE ci.id_comprainterna = ?id AND ci.id_sucursal = ?suc;")
            cmd.Parameters.AddWithValue("?id", IDVentaInterna)
            cmd.Parameters.AddWithValue("?suc", ModuloVariablesGlobales.IDSucursal)
            ' The command runs inside an explicit connect/disconnect pair.
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' Rows were processed in grid order, so the first Guardados rows are exactly the ones
            ' whose stock was raised. For example, if the third of three rows fails, Guardados is
            ' 2 and rows 0 and 1 are decremented.
            For i As Integer = 0 To Guardados - 1
                inventario.ActualizaDisminuyeInventario(DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value, DataGridCompra.Rows(i).Cells("CANTIDAD").Value)
            Next
            ShowMessage.ShowMsg("ERROR AL GUARDAR EL TRASPASO DE ENTRADA", ShowMsgImage.Alert)
        End If
    End Sub
    Private Sub EliminarArticuloGrid()
        Try
            ' The row is removed only when the confirmation returns Ok; otherwise the grid is
            ' unchanged.
            If funciones.MensajeRespuesta("¿Esta seguro de quitar este articulo de la Venta?") = MsgBoxResult.Ok Then
                DataGridCompra.Rows.RemoveAt(DataGridCompra.CurrentRow.Index)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "EliminarArticuloGrid")
        End Try
    End Sub
    Private Sub txtID_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.SoloNumeros(e)
    End Sub
#End Region
#Region "Mostrar"

#End Region
#End Region
#Region "Buscador"
    ''' <summary>
    ''' Shown fires after Load, so the id and the clearing run again once the form is on screen.
    ''' </summary>
    Private Sub FormVentasInternas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MostrarID()
        DataTableArticulos()
        Limpiar()
    End Sub
#Region "Regresa Tabla SQL"
    Public Sub MostrarVenta()
        Try
            Dim reader As MySqlDataReader
            Dim Surtido, Status As Integer
            Dim mostrado As Boolean

            ' Reads a single header by the id in lblID for the current branch.
            reader = cnx.consulta(" SELECT ID_VENTAINTERNA,FECHAALTA,ID_SUCURSALVENTA,PAGOTOTAL,DETALLE, SURTIDO,STATUS " _
                                  + " FROM ventainterna WHERE ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & "  and ID_VENTAINTERNA = " _
                                  & lblID.Text & "  /*AND SURTIDO = 0 AND STATUS = 1*/;")

            If reader.HasRows Then
                reader.Read()
                ' Each column is checked for DBNull before assignment, so missing values leave the
                ' control as it was.
                If Not reader.GetValue(2) Is DBNull.Value Then
                    ComboSucursal.SelectedValue = reader.GetValue(2)
                End If
                If Not reader.GetValue(4) Is DBNull.Value Then
                    txtDetalles.Text = reader.GetValue(4)
                End If
                If Not reader.GetValue(5) Is DBNull.Value Then
                    Surtido = reader.GetValue(5)
                End If
                If Not reader.GetValue(6) Is DBNull.Value Then
                    Status = reader.GetValue(6)
                End If
                mostrado = True
            End If
            ' The reader is closed and the connection released before the detail query, because a
            ' MySQL connection allows only one open reader.
            reader.Close()
            cnx.Desconecta()
            If mostrado Then
                ' Binding a DataTable replaces the manually added rows with the stored detail.
                DataGridCompra.DataSource = cnx.DataTable(" SELECT VID.ID_ARTICULO, A.NOMBRE, CANTIDADTOTAL AS CANTIDAD, UNIDAD /*, PRECIOTOTAL, " _
  + "  ID_VENTAINTERNADETALLE*/ " _
  + " FROM VENTAINTERNADETALLE VID " _
  + " INNER JOIN ARTICULO A ON (VID.ID_ARTICULO = A.ID_ARTICULO) " _
  + " INNER JOIN UNIDAD U ON (A.ID_UNIDAD = U.ID_UNIDAD) " _
  + " WHERE VID.ID_VENTAINTERNA = " & txtIDCompra.Text & " " _
  + " AND VID.ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & "  ;")

                ' Hides Save so a loaded record is view-only.
                MostrarBotones(True)

            End If
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "MostrarVenta()")
        End Try
    End Sub
    Private Sub MostrarBotones(Optional Mostrar As Boolean = False)
        ' True hides the Save button and False, the default used by Limpiar, shows it.
        TSGuardar.Visible = Not Mostrar
    End Sub
    Private Sub BloquearArticulo(Optional Bloquear As Boolean = False)
        ' The default False unlocks all three article inputs.
        txtNombreArticulo.Enabled = Not Bloquear
        btnBusquedaArticulo.Enabled = Not Bloquear
        btnAgregar.Enabled = Not Bloquear
    End Sub
    Private Sub MostrarID()
        Try
            ' The next folio comes from the COMPRAINTERNA table, and the box is disabled so the
            ' user cannot change it.
            txtIDCompra.Text = cnx.ultimo_id("COMPRAINTERNA", "lannenex")
            txtIDCompra.Enabled = False
            txtNombreArticulo.Focus()
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "MostrarID")
        End Try

    End Sub

    'El datagrid sirve para indicarle al sql les datos que va a buscar
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            ' Letters, digits, backspace and space typed while the search grid has focus go back
            ' into the name box. Each change fires TextChanged and re-queries, so the user keeps
            ' typing without returning to the box.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtNombreArticulo.Text.Length > 0 Then
                    ' Mid with length minus one drops the last character, e.g. "pan" becomes "pa".
                    txtNombreArticulo.Text = Mid(txtNombreArticulo.Text, 1, Len(txtNombreArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub
    'Cuado el contenido del texbox nombre se le hace cambio entra al sistema
    Private Sub txtNombreArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombreArticulo.KeyPress
        If txtNombreArticulo.Text.Length > 0 Then
            ' Enter or Tab handling applies only once something has been typed.
            funciones.TAB(e)
        End If

    End Sub
    'Cuado el contenido del texbox nombre tiene un cambio entra a este evento
    Private Sub txtNombreArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            With mClassArticulo
                If txtNombreArticulo.Text.Length > 0 Then
                    ' Every keystroke reruns the filtered query and reopens the list.
                    .LlenarGrid(DataTableArticulos(True))
                    .showList()
                Else
                    ' Clearing the name also clears the chosen article id and the article inputs,
                    ' so a stale id cannot be added.
                    lblIDArticulo.Text = ""
                    funciones.RecorrerControles(GroupArticulos, False)
                End If
            End With
        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "txtCodigo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtCodigo_TextChanged")
        End Try
    End Sub

    Private Function DataTableArticulos(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim _sWhere As String

        Dim Tabla As DataTable = New DataTable

        Try

            If Filtrar Then
                ' The typed text is escaped before it goes into the LIKE, e.g. "pan" becomes
                ' "%pan%".
                _sWhere = " and NOMBRE LIKE '%" & MySqlHelper.EscapeString(txtNombreArticulo.Text) & "%'"

            Else
                _sWhere = ""
            End If

            ' Only articles with an active inventory record in this branch are listed. The LEFT
            ' JOIN on unit keeps articles that have no unit.
            Return cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, " _
                        & "NOMBRE, " _
                        & " U.UNIDAD " _
                        & " FROM  articulo a " _
                        & " inner join  inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)    " _
                        & "left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD)  " _
                        & "where i.STATUS = 1 and  i.ID_SUCURSAL=" & ModuloVariablesGlobales.IDSucursal & " " & _sWhere & " ;")

        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "DataTableArticulos")
            ' On a database error an empty table is returned, so callers still receive a
            ' DataTable.
            Return Tabla
        End Try
    End Function
    Public Function ObtenerPrecio(ByVal IDArticulo As Integer) As String

        Try

            ' Considers only price lots with remaining quantity, ordered oldest first by
            ' FECHAALTA.
            Return cnx.DevolverCAMPO(Name, " SELECT PRECIOUNITARIO from  compraprecioarticulo WHERE ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & "  AND ID_ARTICULO = " & IDArticulo & " AND CANTIDAD > 0 ORDER BY FECHAALTA; ")

        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "ObtenerPrecio()")
            Return 0
        End Try

    End Function

#End Region

#End Region
#Region "Dataset"




#End Region
#Region "Eventos de DataGrids"
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' The Add button and the grid share AgregarArticulo's validation and duplicate check.
        AgregarArticulo()
    End Sub
    Private Sub Imprimir(ByVal IDTraspaso As Integer)


        Dim ds As New DataSetTicketTraspasoEntrada

        Const CONST_TRASPASO As String = "TRASPASO"
        Const CONST_TRASPASODETALLE As String = "TRASPASODETALLE"
        Const CONST_TRASPASONAME As String = "TRASPASO ENTRADA"

        'Primer query llenado del dataset

        cnx.DataAdapter(" select ci.ID_COMPRAINTERNA as FOLIO, S.NOMBRE AS SUCURSAL, ST.NOMBRE AS SUCURSALTRASPASO,CI.FECHAALTA AS FECHA from comprainterna ci " _
                         & " inner join sucursal s on (s.id_sucursal =ci.id_sucursal) " _
                         & " inner join sucursal st on (st.ID_SUCURSAL = ci.ID_VENTAINTERNASUCURSAL) " _
                         & " where ci.id_sucursal=" & ModuloVariablesGlobales.IDSucursal _
                         & " and ID_COMPRAINTERNA=" & IDTraspaso & ";").Fill(ds, CONST_TRASPASO)

        ' Whole quantities print without decimals and others are rounded to three places, e.g.
        ' 5.000 prints as 5 and 2.34567 as 2.346.
        cnx.DataAdapter("select NOMBRE AS ARTICULO,if(MOD(cantidadtotal,1)=0,truncate(cantidadtotal,0),round(cantidadtotal,3)) AS cantidad " _
                        & "from comprainternadetalle cid inner join articulo a on (a.id_articulo = cid.id_Articulo)  " _
                        & "WHERE ID_COMPRAINTERNA = " & IDTraspaso & "  AND ID_SUCURSAL= " & ModuloVariablesGlobales.IDSucursal & " ;").Fill(ds, CONST_TRASPASODETALLE)


        ' The global printer type picks the report layout. Every branch receives the same dataset
        ' and TRASPASO parameter and prints one copy of all pages.
        Select Case ModuloVariablesGlobales.tipoImpresora.ToUpper

            Case "TERMICA"
                Dim reporte As New TicketTraspasoEntradaTermica
                '== DataSource
                reporte.SetDataSource(ds)
                reporte.SetParameterValue(CONST_TRASPASO, CONST_TRASPASONAME)
                FormReporte.CrystalReportViewer1.ReportSource = reporte
                reporte.PrintToPrinter(1, False, 0, 0)
            Case "EPSON"
                Dim reporte As New CopiaCrystalReportTicketTraspasoEntrada
                '== DataSource
                reporte.SetDataSource(ds)
                '== Parametros
                reporte.SetParameterValue(CONST_TRASPASO, CONST_TRASPASONAME)
                FormReporte.CrystalReportViewer1.ReportSource = reporte

                reporte.PrintToPrinter(1, False, 0, 0)
            Case Else
                Dim reporte As New CrystalReportTicketTraspasoEntrada
                '== DataSource
                reporte.SetDataSource(ds)
                '== Parametros
                reporte.SetParameterValue(CONST_TRASPASO, CONST_TRASPASONAME)
                FormReporte.CrystalReportViewer1.ReportSource = reporte

                reporte.PrintToPrinter(1, False, 0, 0)
        End Select


    End Sub
    Private Sub MostrarPrecioVentaBD(sender As Object, e As DataGridViewCellEventArgs)
        Try
            ' Reacts only to the DETALLES column and lists the price breakdown stored for that
            ' row's detail id.
            If DataGridCompra.Columns(e.ColumnIndex).Name = "DETALLES" Then
                Dim Row As DataGridViewRow
                Dim IDVentaInternaDetalle As Integer
                Row = DataGridCompra.Rows(e.RowIndex)
                IDVentaInternaDetalle = Row.Cells("ID_VENTAINTERNADETALLE").Value

                With mClassVentaCancelada
                    .LlenarGrid(cnx.DataTable("select " &
                                     "/*VIDP.ID_VENTAINTERNADETALLE," &
                                   "*/NOMBRE, " &
                                   "/*VIDP.ID_COMPRAPRECIOARTICULO," &
                                   "*/  VIDP.CANTIDAD, " &
                                    "VIDP.PRECIOUNITARIO,VIDP.PRECIOTOTAL" &
                                    "   from ventainternadetalleprecio VIDP   " &
                                  "INNER JOIN VENTAINTERNADETALLE VID ON " &
                                   "(VIDP.ID_VENTAINTERNADETALLE=VID.ID_VENTAINTERNADETALLE)  " &
                                   "INNER JOIN ARTICULO A ON (VID.ID_ARTICULO = A.ID_ARTICULO)  " &
                                    "where VIDP.ID_VENTAINTERNADETALLE = " & IDVentaInternaDetalle & "  AND VIDP.ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & " "))

                    .showList()
                End With

            End If

        Catch myEx As MySqlException
            cnx.Log(myEx.Message, Name, "MostrarPrecioVentaBD")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "MostrarPrecioVentaBD")
        End Try


    End Sub
    Private Sub DataGridVentas_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridCompra.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            ' The Delete key goes through the same confirmation as any other removal.
            EliminarArticuloGrid()
        End If

    End Sub
    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)
        Dim columna As Integer = Me.DataGridCompra.CurrentCell.ColumnIndex
        ' Only column 4, the row total, is filtered. It accepts digits, backspace and a single
        ' decimal point, so "12." rejects a second ".".
        If (columna = 4) Then
            Dim caracter As Char = e.KeyChar
            Dim txt = CType(sender, TextBox)

            If (Char.IsNumber(caracter)) Or (caracter = ChrW(Keys.Back)) Or (caracter = "." And Not txt.Text.Contains(".")) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub DataGridCompra_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridCompra.EditingControlShowing
        Dim columna As Integer = Me.DataGridCompra.CurrentCell.ColumnIndex
        If (columna = 4) Then
            Dim validar As TextBox = CType(e.Control, TextBox)
            ' The grid reuses its editing TextBox across edits. Removing before adding keeps
            ' exactly one subscription, and validar_Keypress rechecks the column itself.
            RemoveHandler validar.KeyPress, AddressOf validar_Keypress
            AddHandler validar.KeyPress, AddressOf validar_Keypress
        End If
    End Sub
    Private Sub DataGridCompra_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridCompra.CellEndEdit
        Dim columna As Integer = Me.DataGridCompra.CurrentCell.ColumnIndex
        If (columna = 4) Then
            ' A blank total becomes 1 before the division.
            If (Trim(DataGridCompra.Item(4, DataGridCompra.CurrentRow.Index).Value) = "") Then
                DataGridCompra.Item(4, DataGridCompra.CurrentRow.Index).Value = 1
            End If
            ' The unit price is recalculated from the edited total, e.g. total 10 over quantity 4
            ' gives a price of 2.5.
            DataGridCompra.Item(5, DataGridCompra.CurrentRow.Index).Value = DataGridCompra.Item(4, DataGridCompra.CurrentRow.Index).Value / DataGridCompra.Item(2, DataGridCompra.CurrentRow.Index).Value
        End If

    End Sub
#End Region
    Private Sub FormTraspasoEntradaManual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same exit handler as the toolbar button.
            TSSalir_Click(sender, e)
        End If
    End Sub

#Region "funciones SQL ABC Caja"

    Public Sub AumentoInventario(ByVal IdArticulo As Integer, ByVal Cantidad As Double)

        ' Adds the quantity to the current branch's stock for the article and stamps local time.
        ' It relies on the inventory record ensured in AltaTraspasoEntrada.
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia + " & Cantidad _
                             & ",actualizacion = '" + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + "'" _
                             & " WHERE id_articulo = " & IdArticulo _
                             & " AND id_sucursal = " & ModuloVariablesGlobales.IDSucursal & "", False)

    End Sub

#End Region
End Class
