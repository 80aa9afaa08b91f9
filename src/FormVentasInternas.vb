Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports CrystalDecisions.Shared
Public Class FormVentasInternas
    '-------------------------------------CLASES VENTAINTERNA Y VENTAINTERNADETALLE------------------
    Dim venta As New ClassVenta
    ''' <summary>
    ''' Used by the rollback in GuardarVentaInterna to put stock back through
    ''' ActualizaAumentaInventario. AgregarArticulo also writes its iID_ARTICULO through a local
    ''' alias.
    ''' </summary>
    Dim inventario As New ClassInventario
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Dim ArticuloVentaPrecioTable As New DataTable("ArticuloVentaPrecioTable")
    ''' <summary>
    ''' True when the branch committed in ComboSucursal has VENTA equal to "1". It is recomputed on
    ''' every committed selection.
    ''' </summary>
    Private bSucursal As Boolean

    ' --------------------- CLASES DE BUSQUEDA ----------------------
    Dim WithEvents mClassArticulo As BusquedaGrid
    ''' <summary>
    ''' Lists the price breakdown rows of one transfer detail line in MostrarPrecioVentaBD.
    ''' </summary>
    Dim WithEvents mClassVentaCancelada As BusquedaGrid

    ' --------------------- VARIABLES DE BUSQUEDA --------------------
    Public BusquedaArt As Boolean = False
    ''' <summary>
    ''' Receives the article summary that GuardarVentaInterna builds, and only after a transfer has
    ''' been saved.
    ''' </summary>
    Dim telegram As New ClassTelegram

#Region "Load"
    ''' <summary>
    ''' Iniciar fills the destination combo first. The commit handler is then called by hand so that
    ''' bSucursal matches the first branch shown. That handler runs Limpiar a second time.
    ''' </summary>
    Private Sub FormVentasInternas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '--------------------------------------------------
        Iniciar()
        '--------------------------------------------------
        ComboSucursal_SelectionChangeCommitted(sender, e)
    End Sub

    ''' <summary>
    ''' Steps run in this order: the form is cleared and given the next folio, the date is taken
    ''' from the database server (CURDATE) rather than the local clock, the destination combo is
    ''' filled, and the article search list is bound. Any error is only logged.
    ''' </summary>
    Private Sub Iniciar()
        Try
            ' --------------------- LIMPIAMOS ----------------
            Limpiar()

            ' --------------------- FECHAS --------------------
            txtFecha.Text = cnx.DevolverCAMPO(Me.Name, "select CURDATE();")

            ' --------------------- SUCURSAL -------------------
            LlenaComboSucursal()

            ' --------------------- BUSQUEDAGRID ---------------'
            mClassArticulo = New BusquedaGrid
            ' Binds the search list to txtNombreArticulo and DataGridBusquedaCodigo.
            ' ColumnaDefault 1 points at NOMBRE, the second column of DataTableArticulos. The
            ' other numbers are passed to BusquedaGrid as they stand.
            With mClassArticulo
                .Iniciar(Me.txtNombreArticulo, Me.DataGridBusquedaCodigo)
                .AltoLista = 400
                .ColumnaDefault = 1
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 20
            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Iniciar")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Iniciar")
        End Try
    End Sub

    ''' <summary>
    ''' Four settings from configuracionesauditoria decide the destinations. Two flags choose which
    ''' kinds appear, and two comma lists of IDs narrow them. Selling branches (venta=1) never
    ''' include the current IDSucursal. Non-selling ones (venta=0) come only from the plant list.
    ''' Example: both flags 1, plant list "3,4", branch list empty gives every active selling branch
    ''' except this one, plus active non-selling branches 3 and 4.
    ''' </summary>
    Private Sub LlenaComboSucursal()
        Try
            ' The flags are converted to Integer. Only the pairs of 1 and 0 tested below fill the
            ' combo; any other combination reaches the last Else and leaves it without a
            ' DataSource.
            Dim TraspasosSalida As Integer = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'TRASPASOS A PLANTA';")
            Dim SucursalesPlanta As String = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'AREAS DE PLANTA PARA TRASPASO';")

            Dim TraspasosSucursal As Integer = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'TRASPASOS A SUCURSAL';")
            Dim SucursalID As String = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'SUCURSALES PARA TRASPASO';")

            ' Both kinds are enabled, so the two queries are joined with UNION ALL and keep their
            ' own rules. The plant half is added only when its list is not empty.
            If TraspasosSalida = 1 And TraspasosSucursal = 1 Then
                'OBTIENE AMBAS
                If SucursalesPlanta <> "" Then
                    ' A non-empty branch list limits selling branches to those IDs. Without a
                    ' list, every active selling branch except this one is offered.
                    If SucursalID <> "" Then
                        cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalID & ") and ID_SUCURSAL <> " & IDSucursal & " and venta=1 UNION ALL SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalesPlanta & ") and venta=0;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                    Else
                        cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL <> " & IDSucursal & " and venta=1 UNION ALL SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalesPlanta & ") and venta=0;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                    End If
                Else
                    If SucursalID <> "" Then
                        cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalID & ") and ID_SUCURSAL <> " & IDSucursal & " and venta=1;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                    Else
                        cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL <> " & IDSucursal & " and venta=1;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                    End If
                End If
            ElseIf TraspasosSalida = 1 And TraspasosSucursal = 0 Then
                'OBTIENE PLANTA
                If SucursalesPlanta <> "" Then
                    ' Only non-selling areas from the configured list are offered. With an empty
                    ' list the combo is left without a DataSource instead of showing every area.
                    cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalesPlanta & ") and venta=0;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                Else
                    Me.ComboSucursal.DataSource = Nothing
                End If
            ElseIf TraspasosSalida = 0 And TraspasosSucursal = 1 Then
                'OBTIENE SUCURSALES
                If SucursalID <> "" Then
                    ' Only selling branches are offered, limited to the configured list when it
                    ' has IDs, and always without the current branch.
                    cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL IN (" & SucursalID & ") and ID_SUCURSAL <> " & IDSucursal & " and venta=1;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                Else
                    cnx.LlenarCombo("SELECT * FROM SUCURSAL WHERE STATUS=1 and ID_SUCURSAL <> " & IDSucursal & " and venta=1;", Me.ComboSucursal, "NOMBRE", "ID_SUCURSAL")
                End If
            Else
                'NO OBTIENE NADA
                Me.ComboSucursal.DataSource = Nothing
            End If
        Catch ex As MySqlException
            ' Only MySqlException is caught here.
            cnx.Log(ex.Message, Me.Name, "LlenaComboSucursal")
        End Try
    End Sub


    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()

    End Sub

#End Region

#Region "Articulos"

    ''' <summary>
    ''' After RecorrerControles checks GroupArticulos with True, a raised validar flag stops the
    ''' add. The flag is cleared before exiting so the next attempt starts fresh.
    ''' </summary>
    Private Sub AgregarArticulo()

        Try
            funciones.RecorrerControles(Me.GroupArticulos, True)
            If validar Then
                validar = False
                Exit Sub
            End If

            With venta
                .iID_ARTICULO = lblIDArticulo.Text

                ' The grid keeps one row per article. Adding an article already listed shows an
                ' alert; its quantity is not added to the existing row.
                If funciones.BuscarTextoGrid(.iID_ARTICULO, "ID_ARTICULO", Me.DataGridVentas) = False Then

                    .dCANTIDAD = txtCantidad.Text

                    ' invn refers to the same object as the inventario field, so the assignment
                    ' changes the field. Setting the local to Nothing afterwards leaves the field
                    ' untouched.
                    Dim invn As ClassInventario = inventario
                    invn.iID_ARTICULO = lblIDArticulo.Text
                    invn = Nothing


                    ' Values go in grid column order: article ID, name, quantity, unit. A quantity
                    ' that CDec cannot parse throws, is logged by the general catch, and no row is
                    ' added.
                    Me.DataGridVentas.Rows.Add(lblIDArticulo.Text, txtNombreArticulo.Text, CDec(txtCantidad.Text), txtUnidad.Text)
                    funciones.RecorrerControles(Me.GroupArticulos, False)
                Else
                    ShowMessage.ShowMsg("EL ARTÍCULO YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
                End If

            End With

            Me.txtNombreArticulo.Focus()

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AgregarArticulo")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregarArticulo")
        End Try

    End Sub

    ''' <summary>
    ''' The search dialog fills lblIDArticulo and txtNombreArticulo from columns 0 (NUM) and 1
    ''' (NOMBRE) of the unfiltered article table. The unit is looked up only when an ID came back.
    ''' </summary>
    Private Sub btnBusquedaArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusquedaArticulo.Click


        Try

            ClassBusquedas.MuestraArticulo(DataTableArticulos(False), Me.lblIDArticulo, txtNombreArticulo, 0, 1, Me, 5)
            If lblIDArticulo.Text.Length > 0 Then
                MostrarUnidad(lblIDArticulo.Text)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnBusquedaArticulo_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBusquedaArticulo_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Joins ARTICULO to UNIDAD for the article. ID_Articulo is converted from the label text on
    ''' the way in.
    ''' </summary>
    Sub MostrarUnidad(ByVal ID_Articulo As Integer)

        Try

            Dim uni As String = (cnx.DevolverCAMPO(Me.Name, " select UNIDAD from ARTICULO A inner join UNIDAD U ON   (A.ID_UNIDAD = U.ID_UNIDAD) WHERE ID_ARTICULO = " & ID_Articulo & ";"))

            ' An empty result leaves the previous unit text in place rather than clearing it.
            If uni.Length > 0 Then
                txtUnidad.Text = uni
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarUnidad")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarUnidad")
        End Try
    End Sub

    ''' <summary>
    ''' TAB runs first, then SoloNumeros limits the key to what it accepts as numeric.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

#End Region

#Region "Guardar"
    ''' <summary>
    ''' Saving always goes through the reason dialog, with _Cancelar False.
    ''' </summary>
    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        MostrarMotivo(False)
    End Sub
    ''' <summary>
    ''' The shared path for save and cancel. It fills the reason dialog, shows it modally, and
    ''' continues only when Sucesos is True afterwards.
    ''' </summary>
    Private Sub MostrarMotivo(_Cancelar As Boolean)
        Dim Usa_Pantalla As Boolean = False

        Try
            ' tipo_suceso rows are filtered by clave equal to this form's Name, so the event types
            ' offered depend on that name.
            FormMotivoSucesos.llenadoCombos("Select id_tiposuceso as ID, descripcion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'", "Select id_motivo as ID, motivo as descripcion From sucesos_motivos ")

            If _Cancelar Then
                FormMotivoSucesos.Titulo = "Motivo de la cancelación del Traspaso de Salida"
            Else
                FormMotivoSucesos.Titulo = "Motivo del Traspaso de Salida"
            End If

            FormMotivoSucesos.ShowDialog()
            ' SucesosID and IDSucesosMotivo, which are recorded later with the event, are read
            ' from the same shared state as Sucesos.
            If Sucesos Then
                ' When verificarUsaPantalla is True, resetearProduccionSucursal(61) runs first.
                ' True is then passed on so that rows of article 61 also adjust the produced count
                ' during save or cancel.
                If funciones.verificarUsaPantalla Then
                    funciones.resetearProduccionSucursal(61)
                    guardarOcancelar(_Cancelar, True)
                Else
                    guardarOcancelar(_Cancelar, False)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarMotivo")
            ShowMessage.ShowMsg("Error al cargar la información", ShowMsgImage.Alert)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the flow to Cancelar or to GuardarVentaInterna, passing the screen flag chosen in
    ''' MostrarMotivo.
    ''' </summary>
    Private Sub guardarOcancelar(_Cancelar As Boolean, bUsaPantalla As Boolean)
        If _Cancelar Then
            Cancelar(bUsaPantalla)
        Else
            GuardarVentaInterna(bUsaPantalla)
        End If
    End Sub
    ''' <summary>
    ''' Returns the form to "new transfer" mode. The grid is emptied, the save button is shown and
    ''' cancel hidden, article entry is unlocked, and the next folio is loaded.
    ''' </summary>
    Private Sub Limpiar()
        Try
            ' txtID has AccessibleName 0 only while RecorrerControles sweeps the whole form, and 1
            ' after it. The sweep therefore sees txtID in a different state than other code does.
            Me.txtID.AccessibleName = 0
            funciones.RecorrerControles(Me, False)
            Me.txtID.AccessibleName = 1
            Me.lblID.Text = ""
            ' MostrarID also disables txtID, so any caller that wants txtID editable must enable
            ' it after Limpiar.
            MostrarID()
            Me.txtNombreArticulo.Focus()
            MostrarBotones(False)
            BloquearArticulo(False)
            Me.DataGridVentas.Rows.Clear()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Limpiar")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Limpiar")
        End Try
    End Sub

    ''' <summary>
    ''' Order of steps: validate, confirm, subtract produced units, insert the header, insert and
    ''' decrement each line, mark the header active, log, print and notify. Descontados counts the
    ''' lines fully written, and the check after the Try uses it to undo a partial save.
    ''' </summary>
    Private Sub GuardarVentaInterna(Optional ByVal bPantalla As Boolean = False)
        Dim IDF As Integer
        Dim Descontados As Integer
        ' The notice starts with the origin and destination. Each saved row then adds "NAME
        ' CANTIDAD: qty" on its own line; two rows give two extra lines.
        Dim msg As String = "SE HA REALIZADO UN TRASPASO DE SALIDA " & vbNewLine _
                                  & "DE: " & nSucursalCompleto _
                                  & " A " & Me.ComboSucursal.Text & vbNewLine _
                                  & "DE LOS SIGUIENTES ARTICULOS: " & vbNewLine


        Try
            With venta
                If Me.DataGridVentas.RowCount > 0 Then
                    'PRIMERO VALIDAMOS LA SELECCION  DE LA SUCURSAL A TRASPASAR
                    If Me.ComboSucursal.SelectedValue <= 0 Then
                        ShowMessage.ShowMsg("SELECCIONA LA SUCURSAL A DONDE " & vbNewLine _
                                            & "SE HARÁ EL TRASPASO, POR FAVOR", ShowMsgImage.Alert)
                        Me.ComboSucursal.Focus()
                        Exit Sub
                    End If
                    ' Answering No leaves the grid and form untouched, and IDF stays 0, so no
                    ' rollback runs.
                    If ShowMessage.ShowMsg("VERIFIQUE LOS ARTÍCULOS QUE SE ENVIARÁN " & vbNewLine _
                      & "¿DESEA GUARDAR EL TRASPADO DE SALIDA?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then


                        ' The produced-count check runs before the header insert. A False result
                        ' from restarArticuloProducido returns with no transfer or stock rows
                        ' written.
                        If bPantalla = True Then
                            Dim t As Boolean = False

                            For Each dg As DataGridViewRow In DataGridVentas.Rows
                                If dg.Cells("ID_ARTICULO").Value = 61 Then
                                    t = funciones.restarArticuloProducido(dg.Cells("ID_ARTICULO").Value, dg.Cells("CANTIDAD").Value)
                                    If Not t Then
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If

                        ' Header values come from the combo and the notes box.
                        .iID_SUCURSALVENTA = Me.ComboSucursal.SelectedValue
                        .sDETALLE = Me.txtDetalles.Text

                        ' IDF above 0 means the header row exists. Otherwise no lines are written,
                        ' but Limpiar still clears the form.
                        IDF = .InsertarVentaInterna("")
                        If IDF > 0 Then
                            For Each dg As DataGridViewRow In DataGridVentas.Rows
                                msg = msg & dg.Cells("NOMBRE").Value & " CANTIDAD: " & dg.Cells("CANTIDAD").Value & vbNewLine
                                .iID_VENTAINTERNA = IDF
                                .iID_ARTICULO = dg.Cells("ID_ARTICULO").Value
                                .dCANTIDAD = dg.Cells("CANTIDAD").Value
                                .dCANTIDADTOTAL = dg.Cells("CANTIDAD").Value
                                ' A failed detail insert throws before that row's stock is
                                ' decremented. Example: with three rows and the second failing,
                                ' Descontados is 1, and the rollback restores only row 0.
                                If Not .InsertarVentaInternaDetalle() Then Throw New Exception("NO SE GUARDÓ EL ARTÍCULO " & .iID_ARTICULO)

                                'NUEVO INVENTARIO
                                DisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)
                                ' Counted only after both the detail insert and the stock
                                ' decrement, so the count always equals the rows whose stock was
                                ' taken.
                                Descontados += 1

                            Next

                            ' status=1 and the update stamp are written only after every line has
                            ' been saved.
                            cnx.manipuladorDatos("update ventainterna set actualizacion=now(), id_sucursalactualiza='" & IDSucursal & "', status=1 where id_ventainterna='" & IDF & "' and id_sucursal='" & IDSucursal & "'; ", False)
                            ' The acceptance criterion comes from the event type chosen in the
                            ' reason dialog.
                            Dim IDCritero As Integer = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & SucesosID)
                            cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "GUARDAR TRASPASO A SUCURSAL",
                              IDCritero, IDSucesosMotivo, "TRASPASO DE MERCANCIA DE SUCURSAL: " & nombreSuc & " A: " & ComboSucursal.Text,
                              IDUsuario, IDUsuarioSucursal, 0)
                            ' Printing runs only once the header is active. Imprimir catches its
                            ' own errors, so a print failure does not trigger the rollback.
                            Imprimir(IDF)
                            ' The notice goes to the operative channel with the article list built
                            ' in the loop.
                            telegram.configuraMensaje(telegram.prOperativo, "", msg)
                        End If

                        ' Emptying the grid also keeps the check after the Try from firing on
                        ' success. That check compares Descontados with a row count that is now 0.
                        Limpiar()
                    End If
                Else
                    ShowMessage.ShowMsg("DEBE DE AGREGAR AL MENOS 1 ARTÍCULO " & vbNewLine _
                            & "PARA PODER TRASPASAR A SUCURSAL: " & Me.ComboSucursal.Text, ShowMsgImage.Alert)

                End If


            End With

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "GuardarVentaInterna")
        Catch ex As Exception
            ' Only general exceptions, including the one thrown for a failed detail line, record
            ' an error event. A MySqlException is only logged.
            cnx.Log(ex.Message, Me.Name, "GuardarVentaInterna")
            Dim IDCritero As Integer = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & SucesosID)
            cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "ERROR GUARDAR TRASPASO A SUCURSAL",
           IDCritero, IDSucesosMotivo, "ERROR TRASPASO DE MERCANCIA DE SUCURSAL: " & ex.Message,
           IDUsuario, IDUsuarioSucursal, 0)
        End Try
        ' A line that failed after the transfer was created cancels the transfer and puts back the
        ' stock its earlier lines took.
        If IDF > 0 And Descontados < DataGridVentas.RowCount Then
            ' CancelarVenta runs on the shared venta object as the failed loop left it, with
            ' iID_VENTAINTERNA already set to IDF.
            venta.CancelarVenta()
            ' Rows 0 to Descontados − 1 are the ones decremented, because both loops walk the grid
            ' in the same order and the grid has not been cleared on this path.
            For i As Integer = 0 To Descontados - 1
                inventario.iID_ARTICULO = DataGridVentas.Rows(i).Cells("ID_ARTICULO").Value
                inventario.dCANTIDADTOTAL = DataGridVentas.Rows(i).Cells("CANTIDAD").Value
                inventario.ActualizaAumentaInventario()
            Next
            ShowMessage.ShowMsg("SURGIO UN ERROR, NO SE GUARDÓ EL TRASPASO", ShowMsgImage.Alert)
        End If

    End Sub

    ''' <summary>
    ''' Fills the TRASPASO and TRASPASODETALLE tables of the ticket dataset for the transfer, then
    ''' prints with the report chosen by tipoImpresora.
    ''' </summary>
    Private Sub Imprimir(IDTraspaso As Integer)
        Dim dataGeneral As DataSetTicketTraspasoEntrada = New DataSetTicketTraspasoEntrada
        Try
            ' s joins on the transfer's own branch and is returned as SUCURSALTRASPASO. s2 joins
            ' on the destination and is returned as SUCURSAL.
            cnx.DataAdapter(" select ID_VENTAINTERNA AS FOLIO,S.NOMBRE AS SUCURSALTRASPASO, S2.nombre as SUCURSAL, vi.FECHAALTA " & _
                            " from ventainterna vi " & _
                            " inner join sucursal s on (s.ID_SUCURSAL = vi.ID_SUCURSAL) " & _
                            " inner join sucursal s2 on (s2.id_sucursal = vi.id_sucursalventa) " & _
                            " where vi.id_sucursal = " & IDSucursal & " AND ID_VENTAINTERNA = " & IDTraspaso & " ;").Fill(dataGeneral, "TRASPASO")

            ' Whole quantities lose their decimals and others are rounded to three places. For
            ' example, 5.000 prints as 5 and 2.34567 as 2.346. The same expression feeds both
            ' cantidad and total.
            cnx.DataAdapter("select NOMBRE AS ARTICULO ,if(MOD(cantidadtotal,1)=0,truncate(cantidadtotal,0),round(cantidadtotal,3)) AS cantidad," & _
                                              "if(MOD(cantidadtotal,1)=0,truncate(cantidadtotal,0),round(cantidadtotal,3)) AS total " & _
                                       "from VENTAINTERNADETALLE cid" & _
                                       " inner join articulo a on (a.id_articulo = cid.id_Articulo)  WHERE ID_VENTAINTERNA = " & IDTraspaso & "  AND ID_SUCURSAL= " & IDSucursal & " ;").Fill(dataGeneral, "TRASPASODETALLE")


            ' The comparison uses ToUpper, so "termica" and "TERMICA" choose the same report.
            Select Case tipoImpresora.ToUpper()
                ' The thermal branch calls PrintToPrinter twice, giving two copies. The other
                ' branches print one.
                Case "TERMICA"
                    infoTraspasoT.SetDataSource(dataGeneral)
                    infoTraspasoT.SetParameterValue("TRASPASO", "TRASPASO SALIDA")
                    FormReporte.CrystalReportViewer1.ReportSource = infoTraspasoT
                    infoTraspasoT.PrintToPrinter(1, False, 0, 0)
                    infoTraspasoT.PrintToPrinter(1, False, 0, 0)
                Case "EPSON"
                    infoTraspasoO.SetDataSource(dataGeneral)
                    infoTraspasoO.SetParameterValue("TRASPASO", "TRASPASO SALIDA")
                    FormReporte.CrystalReportViewer1.ReportSource = infoTraspasoO
                    infoTraspasoO.PrintToPrinter(1, False, 0, 0)
                Case Else
                    infoTraspaso.SetDataSource(dataGeneral)
                    infoTraspaso.SetParameterValue("TRASPASO", "TRASPASO SALIDA")
                    FormReporte.CrystalReportViewer1.ReportSource = infoTraspaso
                    infoTraspaso.PrintToPrinter(1, False, 0, 0)
            End Select


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Imprimir")
        End Try

    End Sub

#End Region

#Region "Eliminar"


    ''' <summary>
    ''' Removes only the current grid row after confirmation. Saved transfers in the database are
    ''' not touched.
    ''' </summary>
    Private Sub EliminarArticuloGrid()

        Try
            If ShowMessage.ShowMsg("¿ESTA SEGURO DE QUITAR ESTE ARTICULO DE LA LISTA?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' With no current row, CurrentRow is Nothing. The exception is logged and nothing
                ' is removed.
                Me.DataGridVentas.Rows.RemoveAt(Me.DataGridVentas.CurrentRow.Index)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminarArticuloGrid")
        End Try


    End Sub

#End Region

#Region "Busqueda"

    ''' <summary>
    ''' Both branches end in Limpiar, which reloads the next folio through MostrarID.
    ''' </summary>
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click

        Try
            ' An enabled txtID means the form is already in new mode, so only the clear is needed.
            If txtID.Enabled = True Then
                Limpiar()
            Else
                Me.txtID.Enabled = True
                Me.txtID.AccessibleName = 0
                Limpiar()
                Me.txtID.AccessibleName = 1
                Me.txtID.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnNuevo_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Folio input accepts only what SoloNumeros allows.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Runs after Load and resets the form again, so folio and state are current when the window
    ''' first appears.
    ''' </summary>
    Private Sub FormVentasInternas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        MostrarID()
        DataTableArticulos(False)
        Limpiar()
    End Sub

    ''' <summary>
    ''' F1 loads the typed folio, but only when the box is not empty.
    ''' </summary>
    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode = Keys.F1 And txtID.Text.Length > 0 Then
            MostrarVenta()
        End If
    End Sub

    ''' <summary>
    ''' Loads one transfer of this branch into the form: the header first, then its lines. Buttons
    ''' are switched to cancel mode, and cancel is hidden when the transfer is fulfilled or
    ''' cancelled.
    ''' </summary>
    Sub MostrarVenta()
        Try

            '--------------------------------------------
            Dim HasData As Boolean
            Dim Surtido As Integer
            Dim Status As Integer
            '--------------------------------------------
            Me.DataGridVentas.Rows.Clear()
            '----------------------------------------------
            Dim dr As MySqlDataReader
            Dim idVentaInterna As Integer
            ' The grid is already empty here, so a non-numeric folio leaves a blank list.
            If Not Integer.TryParse(txtID.Text, idVentaInterna) Then
                Exit Sub
            End If

            ' Only transfers of the current IDSucursal are found. A folio from another branch
            ' reads as no data.
            dr = cnx.consulta(" SELECT ID_VENTAINTERNA,FECHAALTA,ID_SUCURSALVENTA,PAGOTOTAL,DETALLE," & _
                              " SURTIDO,STATUS  FROM ventainterna" & _
                              " WHERE ID_SUCURSAL = " & IDSucursal & "  and ID_VENTAINTERNA = " & idVentaInterna & "  /*AND SURTIDO = 0 AND STATUS = 1*/;")

            If dr.HasRows Then
                dr.Read()
                lblID.Text = idVentaInterna
                ' Columns are read by position: 1 date, 2 destination, 4 notes, 5 SURTIDO, 6
                ' STATUS. PAGOTOTAL at position 3 is not used.
                If Not dr.GetValue(1) Is System.DBNull.Value Then
                    txtFecha.Text = dr.GetValue(1)
                End If
                If Not dr.GetValue(2) Is System.DBNull.Value Then
                    ComboSucursal.SelectedValue = dr.GetValue(2)
                End If
                If Not dr.GetValue(4) Is System.DBNull.Value Then
                    Me.txtDetalles.Text = dr.GetValue(4)
                End If
                If Not dr.GetValue(5) Is System.DBNull.Value Then
                    Surtido = dr.GetValue(5)
                End If
                If Not dr.GetValue(6) Is System.DBNull.Value Then
                    Status = dr.GetValue(6)
                End If

                HasData = True
            End If
            ' The reader is closed and the connection released before the detail query reuses cnx.
            dr.Close()
            cnx.Desconecta()

            ' Lines are read only when the header was found.
            If HasData AndAlso Integer.TryParse(txtID.Text, idVentaInterna) Then
                dr = cnx.consulta(" SELECT VID.ID_ARTICULO, A.NOMBRE, CANTIDADTOTAL AS CANTIDAD, UNIDAD,ID_VENTAINTERNADETALLE" & _
                                  " /*, PRECIOTOTAL,  " & _
                                  " ID_VENTAINTERNADETALLE*/ " & _
                                  " FROM VENTAINTERNADETALLE VID " & _
                                  " INNER JOIN ARTICULO A ON (VID.ID_ARTICULO = A.ID_ARTICULO) " & _
                                  " INNER JOIN UNIDAD U ON (A.ID_UNIDAD = U.ID_UNIDAD) " & _
                                  " WHERE VID.ID_VENTAINTERNA = " & idVentaInterna & " " & _
                                  " AND VID.ID_SUCURSAL = " & IDSucursal & " " & _
                                  " ;")

                If dr.HasRows Then
                    While dr.Read()
                        ' The fifth value is ID_VENTAINTERNADETALLE, which Cancelar and
                        ' MostrarPrecioVentaBD read by column name.
                        Me.DataGridVentas.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4))
                    End While
                End If
                dr.Close()
                cnx.Desconecta()

                MostrarBotones(True)

                ' Surtido and Status default to 0 when NULL. A NULL status therefore hides cancel,
                ' just as a cancelled one does.
                If Surtido = 1 Or Status = 0 Then
                    TSEliminar.Visible = False
                Else
                    TSEliminar.Visible = True
                End If

            End If


        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarVenta()")
        End Try


    End Sub

    ''' <summary>
    ''' The two toolbar buttons always show opposite states: save for a new transfer, cancel for a
    ''' loaded one.
    ''' </summary>
    Private Sub MostrarBotones(Optional ByVal Mostrar As Boolean = False)
        Me.TSGuardar.Visible = Not Mostrar
        TSEliminar.Visible = Mostrar
    End Sub

    ''' <summary>
    ''' Locks or unlocks the article name box, its search button and the add button together.
    ''' </summary>
    Private Sub BloquearArticulo(Optional ByVal Bloquear As Boolean = False)
        Me.txtNombreArticulo.Enabled = Not Bloquear
        Me.btnBusquedaArticulo.Enabled = Not Bloquear
        Me.btnAgregar.Enabled = Not Bloquear
    End Sub

    ''' <summary>
    ''' Lists only this branch's transfers created today. The chosen folio goes to lblID and txtID,
    ''' and it is loaded when one was picked.
    ''' </summary>
    Private Sub btnBuscarVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarVenta.Click
        lblID.Text = ""
        ' Status text: STATUS 0 shows CANCELADA regardless of SURTIDO; otherwise SURTIDO 1 shows
        ' SURTIDO, and anything else ACTIVA.
        ClassBusquedas.MuestraVentaInterna(cnx.DataTable("select ID_VENTAINTERNA AS FOLIO,NOMBRE AS SUCURSAL,VI.FECHAALTA AS FECHA,DETALLE,  IF(VI.STATUS = 0,'CANCELADA',IF(VI.SURTIDO = 1,'SURTIDO','ACTIVA')) AS STATUS " & _
                                                                                 " from ventainterna VI " & _
                                                                                 " inner join SUCURSAL S ON (VI.ID_SUCURSAL = S.ID_SUCURSAL) " & _
                                                                                  "  WHERE VI.ID_SUCURSAL=" & IDSucursal & " and date(vi.fechaalta)=date(now());"), lblID, txtID, 0, 0, Me, 5)
        If txtID.Text.Length > 0 Then
            MostrarVenta()
        End If
    End Sub


    ''' <summary>
    ''' Puts the next folio from cnx.ultimo_id in txtID and disables it, so a new transfer's number
    ''' cannot be typed.
    ''' </summary>
    Private Sub MostrarID()

        ' MuestraUltimoID
        Try
            ' The two arguments are passed to ultimo_id as they stand.
            txtID.Text = cnx.ultimo_id("VENTAINTERNA", "lannenex")
            txtID.Enabled = False
            txtNombreArticulo.Focus()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarID")
        End Try

    End Sub

#End Region

#Region "DataGridBusquedaCodigo"

    ''' <summary>
    ''' Keys typed while the search grid has focus are forwarded to txtNombreArticulo. Each change
    ''' refilters through its TextChanged handler.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress

        Try
            ' Letters and digits are appended and Backspace drops the last character. Space adds a
            ' blank; other keys are ignored.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                Me.txtNombreArticulo.Text = txtNombreArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then 'Borrar
                If txtNombreArticulo.Text.Length > 0 Then
                    Me.txtNombreArticulo.Text = Mid(Me.txtNombreArticulo.Text, 1, Len(Me.txtNombreArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                Me.txtNombreArticulo.Text = txtNombreArticulo.Text & " "
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' TAB handling applies only after something has been typed.
    ''' </summary>
    Private Sub txtNombreArticulo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombreArticulo.KeyPress
        If txtNombreArticulo.Text.Length > 0 Then
            Call funciones.TAB(e)
        End If

    End Sub

    ''' <summary>
    ''' Each text change refills and opens the search list with the filtered query. Empty text
    ''' clears the chosen ID and resets the article group.
    ''' </summary>
    Private Sub txtNombreArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            ' BusquedaArt set to True skips exactly one refill. It is reset to False after every
            ' change.
            If BusquedaArt = False Then
                With mClassArticulo
                    If Me.txtNombreArticulo.Text.Length > 0 Then
                        Call .LlenarGrid(Me.DataTableArticulos(True))
                        Call .showList()
                    Else
                        Me.lblIDArticulo.Text = ""
                        Call funciones.RecorrerControles(Me.GroupArticulos, False)

                    End If
                End With
            End If
            ' The reset happens on every change, so the skip never lasts past one event.
            BusquedaArt = False

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "txtCodigo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtCodigo_TextChanged")
        End Try
    End Sub


#Region "MALLA LLENADO"
    ''' <summary>
    ''' Builds the article list for this branch's active inventory, narrowed by destination, by
    ''' typed text and by the configured article list, and sorted by name.
    ''' </summary>
    Private Function DataTableArticulos(Optional Filtrar As Boolean = False) As DataTable
        Dim table As New DataTable
        Dim sucursal As String = ""
        Dim buscador As String
        ' This read sits outside the Try, so its failure is not handled by this method.
        Dim where As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'ARTICULOS PARA TRASPASO SUCURSAL';")
        Dim whereArticulo As String = ""

        Try
            ' Destination 16 limits articles to areas supplied by 16. Destinations 17 and 25 limit
            ' them to supplier 17. Any other destination adds no supplier filter.
            If Me.ComboSucursal.SelectedValue = 16 Then
                sucursal = "AND are.id_sucursalproveedor = 16"
            ElseIf Me.ComboSucursal.SelectedValue = 17 Or Me.ComboSucursal.SelectedValue = 25 Then
                sucursal = "AND are.id_sucursalproveedor = 17"
            Else
                sucursal = ""
            End If


            If Filtrar Then
                ' Backslashes and quotes are doubled for the LIKE literal. For example, O'Neil
                ' becomes O''Neil inside '%…%'.
                buscador = " and NOMBRE LIKE '%" & txtNombreArticulo.Text.Replace("\", "\\").Replace("'", "''") & "%'"
            Else
                buscador = ""
            End If

            ' A non-empty setting restricts results to those article IDs.
            If where <> "" Then
                whereArticulo = " AND a.id_articulo IN (" & where & ") "
            Else
                whereArticulo = ""
            End If


            ' Columns NUM, NOMBRE and UNIDAD match the positions that MuestraArticulo (0, 1) and
            ' ColumnaDefault (1) use.
            table = cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, NOMBRE,  U.UNIDAD " & _
                                  " FROM  articulo a " & _
                                  " inner join  inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)   " & vbNewLine & _
                                  " INNER JOIN linea l ON a.id_linea = l.id_linea" & vbNewLine & _
                                  " INNER JOIN area are ON l.id_area = are.id_area" & vbNewLine & _
                                    " left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD)" & vbNewLine & _
                                  " where i.STATUS = 1 and  i.ID_SUCURSAL=" & IDSucursal & " " & sucursal _
                                  & vbNewLine & buscador & whereArticulo & " ORDER BY a.nombre;")

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTableArticulos")
            Return table
        End Try

        Return table

    End Function
#End Region

    ''' <summary>
    ''' Returns a purchase unit price for the article at this branch, as a string.
    ''' </summary>
    Public Function ObtenerPrecio(ByVal IDArticulo As Integer) As String
        Dim Precio As String
        Try
            Dim Compra As String
            ' Only price rows with CANTIDAD above 0 are considered, ordered by FECHAALTA from
            ' oldest to newest.
            Compra = cnx.DevolverCAMPO(Name, " SELECT PRECIOUNITARIO from  compraprecioarticulo WHERE ID_SUCURSAL = " & IDSucursal & "  AND ID_ARTICULO = " & IDArticulo & " AND CANTIDAD > 0 ORDER BY FECHAALTA; ")
            Precio = Compra

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "ObtenerPrecio()")
            ' On MySqlException, assigning 0 to the String gives "0".
            Precio = 0
        End Try
        Return Precio

    End Function


#Region "Autorizacion"

    ''' <summary>
    ''' Limpiar empties the grid because the article filter in DataTableArticulos depends on the
    ''' destination. bSucursal is then recomputed from the branch's VENTA column.
    ''' </summary>
    Private Sub ComboSucursal_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboSucursal.SelectionChangeCommitted
        Limpiar()
        If ComboSucursal.Items.Count > 0 Then
            ' Skipped when the combo is empty, so bSucursal keeps its previous value.
            Dim sSQL As String = cnx.DevolverCAMPO(Name, "select VENTA from sucursal where ID_SUCURSAL = " & ComboSucursal.SelectedValue & " ")
            If sSQL = "1" Then
                bSucursal = True
            Else
                bSucursal = False
            End If
        End If

    End Sub

#End Region

#Region "CANCELAR"

    ''' <summary>
    ''' Cancelling goes through the reason dialog, with _Cancelar True.
    ''' </summary>
    Private Sub TSEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEliminar.Click
        MostrarMotivo(True)
    End Sub

    ''' <summary>
    ''' Cancels the loaded transfer and each of its lines. It reverses produced units of article 61
    ''' when requested, records the event, and can reload the same lines as a new, unsaved transfer.
    ''' </summary>
    Private Sub Cancelar(Optional ByVal bUsaPantalla As Boolean = True)
        Dim IDS As Integer
        Try

            'VALIDACION DE AUDITORIA
            If cnx.devolverRegistro(Me.Name, "select id_ventainterna from ventainterna where id_ventainterna='" & Trim(lblID.Text) & "' and id_sucursal='" & IDSucursal & "' and traspaso=1 AND status=1 and surtido=1") Then
                ShowMessage.ShowMsg("EL TRASPASO YA SE HA CARGADO " & vbNewLine & "EN LA SUCURSAL " & Me.ComboSucursal.Text & ", " & vbNewLine & "COMUNÍQUESE CON SISTEMAS POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Answering No leaves the transfer and the form as they are.
            If ShowMessage.ShowMsg("¿DESEA CANCELAR EL TRASPASO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                With venta
                    ' The folio comes from lblID, which MostrarVenta fills, so a transfer must be
                    ' loaded first.
                    .iID_VENTAINTERNA = Me.lblID.Text
                    .iID_SUCURSALVENTA = Me.ComboSucursal.SelectedValue
                    .CancelarVenta()

                    ' Each line is cancelled with its detail ID, article and quantity from the
                    ' grid, which MostrarVenta filled.
                    For Each dg As DataGridViewRow In DataGridVentas.Rows
                        .iID_VENTAINTERNADETALLE = dg.Cells("ID_VENTAINTERNADETALLE").Value
                        .iID_ARTICULO = dg.Cells("ID_ARTICULO").Value
                        .dCANTIDADTOTAL = dg.Cells("CANTIDAD").Value

                        .CancelarVentaDetalle()
                        ' Adds back the produced units that the save subtracted for article 61,
                        ' only when the screen flag is on.
                        If dg.Cells("ID_ARTICULO").Value = 61 And bUsaPantalla Then
                            funciones.sumarArticuloProducido(dg.Cells("ID_ARTICULO").Value, dg.Cells("CANTIDAD").Value)
                        End If


                    Next

                    ' Only MySqlException is caught in this method. The error event is recorded
                    ' there as well.
                    IDS = cnx.DevolverCAMPO(Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & SucesosID)
                    cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CANCELACIÓN TRASPASO SALIDA DE SUCURSAL",
                                      IDS, IDSucesosMotivo, "CANCELACIÓN DE MERCANCIA DE SUCURSAL: " & nombreSuc & " A: " & ComboSucursal.Text,
                                      IDUsuario, IDUsuarioSucursal, 0)

                    ' Yes reloads the lines and gives a new folio with an empty lblID. Saving then
                    ' creates a new transfer with the same articles.
                    If ShowMessage.ShowMsg("¿DESEA DAR DE ALTA UNA COPIA DE LOS ARTÍCULOS?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        MostrarVenta()
                        ' MostrarVenta has hidden the save button through MostrarBotones(True), so
                        ' it is shown again below.
                        Me.txtID.Text = cnx.ultimo_id("VENTAINTERNA", "lannenex")
                        Me.lblID.Text = ""
                        TSGuardar.Visible = True
                    Else
                        Limpiar()
                    End If
                    '-----------------------------------------------------------
                End With

            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Cancelar")
            IDS = cnx.DevolverCAMPO(Name, "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & SucesosID)
            cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "ERROR CANCELACIÓN TRASPASO SALIDA DE SUCURSAL",
                         IDS, IDSucesosMotivo, "ERROR CANCELACIÓN DE MERCANCIA DE SUCURSAL: " & ex.Message,
                         IDUsuario, IDUsuarioSucursal, 0)
        End Try


    End Sub


    ''' <summary>
    ''' Its signature matches a DataGridView cell event. It acts only on the DETALLES column.
    ''' </summary>
    Private Sub MostrarPrecioVentaBD(sender As Object, e As DataGridViewCellEventArgs)

        Try
            ' Other columns are ignored, so only the details cell opens the price list.
            If DataGridVentas.Columns(e.ColumnIndex).Name = "DETALLES" Then
                Dim row As DataGridViewRow = Me.DataGridVentas.Rows(e.RowIndex)
                ' Rows added by AgregarArticulo leave this cell empty; it converts to 0, and no
                ' price rows are found for it.
                Dim ID_VENTAINTERNADETALLE As Integer = row.Cells("ID_VENTAINTERNADETALLE").Value

                With mClassVentaCancelada
                    .LlenarGrid(cnx.DataTable("select /*VIDP.ID_VENTAINTERNADETALLE,*/NOMBRE, " & _
                                                          "/*VIDP.ID_COMPRAPRECIOARTICULO,*/  " & _
                                                          "VIDP.CANTIDAD, VIDP.PRECIOUNITARIO,VIDP.PRECIOTOTAL  " & _
                                                          " from ventainternadetalleprecio VIDP  " & _
                                                          " INNER JOIN VENTAINTERNADETALLE VID ON (VIDP.ID_VENTAINTERNADETALLE=VID.ID_VENTAINTERNADETALLE) " & _
                                                          " INNER JOIN ARTICULO A ON (VID.ID_ARTICULO = A.ID_ARTICULO)  where VIDP.ID_VENTAINTERNADETALLE = " & ID_VENTAINTERNADETALLE & " " & _
                                                         " AND VIDP.ID_SUCURSAL = " & IDSucursal & " "))
                    .showList()
                End With

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarPrecioVentaBD")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarPrecioVentaBD")
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' The Delete key removes the current line after confirmation.
    ''' </summary>
    Private Sub DataGridVentas_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridVentas.KeyDown
        If e.KeyCode = Keys.Delete Then
            EliminarArticuloGrid()
        End If
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        AgregarArticulo()

    End Sub

    ''' <summary>
    ''' Escape closes the form through the same handler as the exit button.
    ''' </summary>
    Private Sub FormVentasInternas_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Subtracts the quantity from this branch's stock in one UPDATE and stamps the local time. The
    ''' arithmetic is done in SQL, so Existencia 3 minus 5 stores −2.
    ''' </summary>
    Public Sub DisminuyeInventario(ByVal idArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = (Existencia - " & Cantidad & ")," & _
                            "actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                                   " WHERE id_articulo = " & idArticulo & " AND id_sucursal = " & IDSucursal, False)
    End Sub

    ''' <summary>
    ''' Its WHERE names only id_articulo, so the UPDATE touches every inventario row of that
    ''' article, whatever its branch.
    ''' </summary>
    Public Sub AumentaInventario(ByVal idArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia + " & Cantidad & "," & _
                           "actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                                  " WHERE id_articulo = " & idArticulo, False)
    End Sub

End Class
