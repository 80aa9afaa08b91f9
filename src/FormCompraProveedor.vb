Imports MySql.Data.MySqlClient
Public Class FormCompraProveedor
    ''' <summary>
    ''' Every query, insert, update, log entry and disconnect in this form goes through this single
    ''' connection helper instance.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim Compra As New ClassCompra
    Dim venta As New ClassVenta
    ''' <summary>
    ''' Drives the drop-down article search that is bound to txtArticulo and DataGridBusquedaCodigo.
    ''' WithEvents lets the form handle events it raises.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    ''' <summary>
    ''' Configures only the article search helper. Loading the provider list and resetting the form
    ''' is left to iniciar, which the Shown handler runs once the form is visible.
    ''' </summary>
    Private Sub FormCompraProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtArticulo, DataGridBusquedaCodigo)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 32

        End With
    End Sub
    ''' <summary>
    ''' Puts the form in new-purchase mode. It loads active providers that have proveedorsucursal=1,
    ''' shows the current date, and loads the first provider's articles. It also clears the branch
    ''' and cash-withdrawal ids that a looked-up purchase would have set, and enables only Save.
    ''' Limpiar calls it after every save, reprint or cancellation.
    ''' </summary>
    Private Sub iniciar()
        Try
            cnx.LlenarCombo("select p.nombre,p.id_proveedor from proveedor p /*inner join articuloproveedor ap on ap.id_proveedor=p.id_proveedor*/ where /*ap.status=1 and*/ p.status=1 and p.proveedorsucursal=1 group by p.id_proveedor;", Me.ComboProveedor, "NOMBRE", "ID_PROVEEDOR")
            txtFechaActual.Text = fecha

            If (ComboProveedor.Items.Count > 0) Then
                MostrarArticulos()
            End If
            ' The number shown here is only informational for a new purchase. Guardar takes the
            ' real id from AltaCompra. btnBuscar later overwrites this box with the id of a
            ' looked-up purchase, and reprint and cancel rely on that id.
            txtIDCompra.Text = cnx.ultimo_id("COMPRA", "lannenex")
            lbIDSucursal.Text = ""
            txtIdRetiroGasto.Text = ""

            TSGuardar.Enabled = True
            TSReimprimir.Enabled = False
            TSCancelar.Enabled = False
            ' This runs after MostrarArticulos, so the gasto flag that call derived from the
            ' provider's insumo value is cleared here. It is set again when the user commits a
            ' provider choice.
            checkGasto.Checked = False
            txtFolioCompra.Focus()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "iniciar()")
        End Try
    End Sub
    Private Sub FormCompraProveedor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        iniciar()
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for user selections. btnBuscar can therefore set
    ''' SelectedValue in code without this handler wiping the grid it fills with a saved purchase.
    ''' </summary>
    Private Sub ComboProveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboProveedor.SelectionChangeCommitted
        MostrarArticulos()
    End Sub
    ''' <summary>
    ''' Rebuilds the purchase grid from the selected provider's active article links. Each row gets
    ''' id, name, quantity 0 and the active price, or 0 when there is no price. Because the joins
    ''' start from proveedor, a provider with no linked articles still returns one row with a null
    ''' article id. That row is skipped in the grid but still sets the gasto flag. An empty grid
    ''' with a real provider selected opens the manual article panel. Otherwise the panel is locked
    ''' and the user types quantities into the grid.
    ''' </summary>
    Private Sub MostrarArticulos()
        LimpiarArticulo()
        DataGridCompraProveedor.Rows.Clear()

        txtTotalCompra.Text = ""

        Dim dr As MySqlDataReader = cnx.consulta("select a.id_articulo,a.nombre,p.insumo,IFNULL(app.PRECIO,0) PRECIO" & vbCrLf &
            "from proveedor p" & vbCrLf &
            "left join articuloproveedor ap on (ap.id_proveedor=p.id_proveedor and ap.status=1)" & vbCrLf &
            "left join articuloproveedorprecio app on (app.ID_PROVEEDOR = ap.ID_PROVEEDOR and app.ID_ARTICULO = ap.ID_ARTICULO and app.status = 1)" & vbCrLf &
            "left join articulo a on (a.id_articulo=ap.id_articulo)" & vbCrLf &
            "where p.id_proveedor = '" & ComboProveedor.SelectedValue & "'; ")
        If dr.HasRows Then
            While dr.Read()
                ' A provider with no articleproveedor rows yields a null id_articulo from the left
                ' joins, so that row is not shown.
                If dr.GetValue(0) IsNot DBNull.Value Then
                    Me.DataGridCompraProveedor.Rows.Add(dr.GetValue(0), dr.GetValue(1), 0, dr.GetValue(3))
                End If
                ' The gasto flag follows p.insumo: 0 marks the purchase as paid from the cash box.
                ' All rows belong to one provider, so every row carries the same value.
                If dr.GetValue(2) = 0 Then
                    Me.checkGasto.Checked = True
                Else
                    Me.checkGasto.Checked = False
                End If
            End While
        End If
        ' The reader is closed before cnx.Desconecta so the connection is not torn down under an
        ' open reader.
        dr.Close()
        cnx.Desconecta()

        ' Example: a provider with no catalog articles leaves RowCount at 0. If its id is above 0,
        ' articles must be added one by one through the panel and btnAgregar.
        If DataGridCompraProveedor.RowCount = 0 Then
            If ComboProveedor.SelectedValue > 0 Then
                PanelArticulo.Enabled = True
                btnBuscar.Focus()
            End If
        Else
            PanelArticulo.Enabled = False
            DataGridCompraProveedor.Focus()
        End If
        funciones.AlternarColoresGrid(DataGridCompraProveedor)
    End Sub
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Commits each keystroke from the editing control into the cell value. Later reads of the
    ''' cell's Value then see what was typed, even while the cell is still in edit mode.
    ''' </summary>
    Private Sub DataGridCompraProveedor_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridCompraProveedor.CurrentCellDirtyStateChanged
        Try
            If Me.DataGridCompraProveedor.IsCurrentCellDirty = True Then
                Me.DataGridCompraProveedor.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Only the CANTIDAD (2) and PRECIO (3) columns get the numeric key filter. The grid reuses one
    ''' editing TextBox across cells, so the handler is removed before it is added. That keeps
    ''' exactly one subscription instead of stacking one per edit.
    ''' </summary>
    Private Sub DataGridCompraProveedor_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridCompraProveedor.EditingControlShowing
        Dim columna As Integer = DataGridCompraProveedor.CurrentCell.ColumnIndex
        If columna = 2 Or columna = 3 Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf validar_Keypress
            AddHandler tb.KeyPress, AddressOf validar_Keypress
        End If
    End Sub
    ''' <summary>
    ''' The handler stays attached to the shared editing TextBox after the user moves to another
    ''' column, so the column is checked again here. Digits and backspace pass, and a dot passes
    ''' only if the text has none yet. For example, in "12.5" a second "." is rejected.
    ''' </summary>
    Private Sub validar_Keypress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim columna As Integer = DataGridCompraProveedor.CurrentCell.ColumnIndex
        If columna = 2 Or columna = 3 Then
            Dim key As Char = e.KeyChar
            Dim txt As TextBox = CType(sender, TextBox)
            If (Char.IsNumber(key) Or key = ChrW(Keys.Back)) Or (key = "." And Not txt.Text.Contains(".")) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both times come from the database. The cutoff is read from configuracionesauditoria and the
    ''' current time from the server's NOW(), so the local clock plays no part. Example: with a
    ''' cutoff of 18:00:00, a server time of 17:59:59 is allowed and 18:00:00 is refused. A value
    ''' TimeSpan.Parse cannot read ends in the catch and is only logged.
    ''' </summary>
    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try

            Dim timeSpan As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO REGISTRO COMPRAS EXTERNAS';"))
            Dim HoraActual As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))
            If HoraActual < timeSpan Then
                ' The button is disabled while saving so F9 or a second click cannot start a
                ' duplicate save. Moving focus to a label takes focus off the grid, so a cell
                ' still being edited ends its edit before the totals are read.
                TSGuardar.Enabled = False
                Label5.Focus()
                Guardar()
                TSGuardar.Enabled = True
            Else
                ShowMsg("YA SE PASÓ DE LA HORA PARA CAPTURAR COMPRAS A PROVEEDORES.", ShowMsgImage.Security)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Records the purchase total as a cash-box movement of type 5, tagged with the current user,
    ''' branch, box and shift globals, and prints its ticket. Guardar treats the returned value as
    ''' the new movement id and stores it as the purchase's factura. If printing fails after the
    ''' insert, the id already obtained is still returned, so the purchase continues.
    ''' </summary>
    Private Function guardaRetiroGasto(ByVal can As String) As Integer
        Dim IdRetiro As Int32 = 0
        Try
            ' CDec parses the displayed total with the current culture, and the number is then
            ' written with the invariant culture. Example: under a culture using "," for
            ' thousands, "1,250.50" becomes 1250.50 and is stored as "1250.50".
            IdRetiro = cnx.manipuladorDatos(" INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=5, " &
                                      "CANTIDAD='" & MySqlHelper.EscapeString(CDec(can).ToString(System.Globalization.CultureInfo.InvariantCulture)) & "', " &
                                      " FECHAALTA=now(), " &
                                      "ID_USUARIO='" & IDUsuario & "', " &
                                      "STATUS=1, " &
                                      " ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "', " &
                                      " ID_SUCURSAL='" & IDSucursal & "', " &
                                      "ID_CAJA='" & IDCaja & "', " &
                                      " ID_CAJASUCURSAL='" & IDCajaSuc & "', " &
                                      " ID_AUTORIZA='" & IDUsuario & "', " &
                                      " ID_AUTORIZASUCURSAL='" & IDUsuarioSuc & "', " &
                                      " ID_CAJATURNO='" & ID_TURNO & "', " &
                                      " ID_CAJATURNOSUCURSAL='" & ID_TURNOSUCURSAL & "', " &
                                      " ID_TIPOVENTA=1;", True)
            venta.ImprimirTicketRetiroGasto(IdRetiro)
        Catch Ex As Exception
            cnx.Log(Ex.Message, Me.Name, "guardarRetiroGasto")
            Return IdRetiro
        End Try
        Return IdRetiro
    End Function
    ''' <summary>
    ''' Soft-cancels a cash movement by setting status 0, limited to this branch and to rows still
    ''' active. Val returns 0 for an empty or non-numeric id, so the call does nothing when no gasto
    ''' withdrawal was made.
    ''' </summary>
    Private Sub AnularRetiroGasto(ByVal IdRetiro As String)
        If Val(IdRetiro) > 0 Then
            cnx.manipuladorDatos("update cajamovimiento c set  c.actualizacion=now(),status=0 " &
                    " where c.id_sucursal='" & IDSucursal & "' and c.id_movimientocaja='" & MySqlHelper.EscapeString(Trim(IdRetiro)) & "' " &
                    " and c.status=1;", False)
        End If
    End Sub
    ''' <summary>
    ''' Saves a purchase in this order: validations, two confirmations, the optional cash
    ''' withdrawal, the compra header, then one detail row plus an inventory increase for each line
    ''' with quantity above 0. It then prints and resets. If a later step fails before the header
    ''' exists, the withdrawal is cancelled through AnularRetiroGasto. The function returns True
    ''' whenever it does not return early, including when the user answers No, so True does not by
    ''' itself mean a purchase was stored.
    ''' </summary>
    Private Function Guardar() As Boolean
        Dim Cadena As String = ""
        Dim continua As Boolean = False
        Dim FacturaID As String = ""
        Dim msgConfirm As String = ""
        Dim CantidadArticulos As String = ""

        Try
            If DataGridCompraProveedor.RowCount > 0 Then

                ' The empty check must come before CDec, which would throw on an empty string.
                If Trim(txtTotalCompra.Text).Length = 0 Then
                    ShowMsg("NO SE HA CAPTURADO CORRECTAMENTE LOS DATOS, " & vbNewLine &
                            "EL TOTAL DE COMPRA NO DEBE ESTAR VACIO.", ShowMsgImage.Alert)
                    Return False
                End If


                If CDec(txtTotalCompra.Text) <= 0 Then
                    ShowMsg("VERIFIQUE QUE LOS DATOS SEAN CORRECTOS, " & vbNewLine &
                            "EL TOTAL DE COMPRA NO PUEDE SER 0 (CERO).", ShowMsgImage.Alert)
                    Return False
                End If

                ' Once the cash box has been cut, no purchase of either kind can be registered.
                If venta.cajaTieneCorte(Me.Name) Then
                    ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE REGISTRAR MÁS COMPRAS", ShowMsgImage.Security)
                    Return False
                End If

                ' A gasto purchase takes money from the box, so it also needs an open shift.
                If checkGasto.Checked Then
                    If Not venta.VerificarTurnoAbierto(Me.Name) Then
                        ShowMsg("NO PUEDE REGISTRAR GASTOS, LA CAJA YA HA HECHO SU CORTE.", ShowMsgImage.Security)
                        Return False
                    End If
                End If

                If Trim(txtFolioCompra.Text) = "" Then
                    ShowMsg("ES NECESARIO EL FOLIO DE LA COMPRA", ShowMsgImage.Alert)
                    txtFolioCompra.Focus()
                    Return False
                End If

                ' The text includes thousands separators. "999,999.99" is 10 characters and
                ' passes, while "1,000,000.00" is 12 and is refused.
                If Trim(txtTotalCompra.Text).Length > 10 Then
                    ShowMsg("VERIFICA LOS DATOS QUE ESTAS INGRESANDO", ShowMsgImage.Critical)
                    Return False
                End If

                ' One pass both builds the line summary for the second confirmation and records
                ' whether at least one line has a quantity above 0.
                For Each Row As DataGridViewRow In DataGridCompraProveedor.Rows
                    If Row.Cells("CANTIDAD").Value > 0 Then
                        CantidadArticulos &= " * " & Row.Cells("ARTICULO").Value & "." & vbNewLine _
                            & "CANTIDAD: " _
                            & Row.Cells("CANTIDAD").Value _
                            & " X " _
                            & " PRECIO: $" _
                            & Row.Cells("PRECIO").Value _
                            & " = TOTAL: $" _
                            & Row.Cells("TOTAL").Value _
                            & vbNewLine & vbNewLine
                        continua = True
                    End If
                Next

                If Not continua Then
                    ShowMsg("ES NECESARIO QUE LA CANTIDAD DE PRODUCTOS " & vbNewLine & "A INGRESAR SEA MAYOR A CERO", ShowMsgImage.Alert)
                    DataGridCompraProveedor.Focus()
                    Return False
                End If

                msgConfirm = "PROVEEDOR: " &
                    ComboProveedor.Text &
                    vbNewLine & vbNewLine &
                    "FOLIO: " &
                    Trim(txtFolioCompra.Text) &
                    vbNewLine & vbNewLine &
                    "¿DESEA CONTINUAR?"

                If ShowMsg(msgConfirm, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    msgConfirm = "LOS PRODUCTOS A INGRESAR SON LOS SIGUIENTES: " & vbNewLine &
                        CantidadArticulos &
                        vbNewLine & "PROVEEDOR: " &
                        ComboProveedor.Text & vbNewLine &
                        "EL IMPORTE TOTAL: $" &
                        Trim(txtTotalCompra.Text) & vbNewLine & vbNewLine &
                        "VERIFIQUE QUE LA INFORMACIÓN COINCIDA CON LA NOTA DEL PROVEEDOR, " &
                        "¿DESEA CONTINUAR?"

                    If ShowMsg(msgConfirm, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then


                        ' The withdrawal is created before the compra. Its id goes into sFACTURA,
                        ' and that is how btnBuscar later finds the movement (c.factura) so
                        ' TSCancelar can cancel it.
                        If checkGasto.Checked Then
                            FacturaID = guardaRetiroGasto(Trim(txtTotalCompra.Text))
                            If Val(FacturaID) <= 0 Then
                                ShowMsg("NO SE PUDO REGISTRAR EL RETIRO DE CAJA DEL GASTO.", ShowMsgImage.Critical)
                                Return False
                            End If
                        End If

                        With Compra

                            ' Subtotal equals total, and discount and IVA are 0. The payment type
                            ' is the tipopagocompra row with CONTADO=0.
                            .iID_PROVEEDOR = ComboProveedor.SelectedValue
                            .sFACTURA = FacturaID
                            .dTotal = txtTotalCompra.Text
                            .sFOLIO = Trim(txtFolioCompra.Text)
                            .dSUBTOTAL = txtTotalCompra.Text
                            .dDESCUENTO = 0
                            .dIVA = 0
                            .sOBSERVACIONES = ""
                            .iID_TIPOPAGOCOMPRA = cnx.DevolverCAMPO(Me.Name, "select ID_TIPOPAGOCOMPRA FROM tipopagocompra WHERE CONTADO=0;")
                            .iID_SUCURSAL = IDSucursal
                            .iFACTURADO = 0

                            Dim IDMovimiento = cnx.DevolverCAMPO(Me.Name, "select id_tipomovimientoinventario from tipomovimientoinventario where compra=1 and status=1 limit 1;")

                            ' Without an inventory movement type for purchases, the save is
                            ' aborted and any withdrawal already made is cancelled.
                            If Trim(IDMovimiento).Length = 0 Then
                                .iID_TIPOMOVIMIENTOINVENTARIO = 0
                                ShowMsg("Error al guardar el folio, " & vbNewLine & "comuniquese con el Dpto de Sistemas por favor." & vbNewLine & "Nota: No se encontró el tipo de movimiento COMPRA INTERNA. ", ShowMsgImage.Critical)
                                AnularRetiroGasto(FacturaID)
                                Return False
                            Else
                                .iID_TIPOMOVIMIENTOINVENTARIO = IDMovimiento
                            End If

                            ' If AltaCompra throws, the withdrawal is cancelled and the exception
                            ' is rethrown. The outer catch then logs it and returns False.
                            Try
                                .iID_COMPRA = .AltaCompra()
                            Catch
                                AnularRetiroGasto(FacturaID)
                                Throw
                            End Try
                            If .iID_COMPRA > 0 Then
                                For Each Row As DataGridViewRow In DataGridCompraProveedor.Rows
                                    If Row.Cells("CANTIDAD").Value > 0 Then
                                        ' Makes sure an inventory row exists for the article in
                                        ' this branch, creating one with existence 0 if needed.
                                        ' AumentaInventario only updates, and an UPDATE with no
                                        ' matching row would change nothing.
                                        If Not cnx.devolverRegistro(Me.Name, " SELECT * FROM INVENTARIO WHERE ID_ARTICULO = " &
                                                                    CLng(Row.Cells("ID_ARTICULO").Value) & " " &
                                                                    " AND ID_SUCURSAL = " & IDSucursal & ";") Then

                                            cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET  ID_ARTICULO = " & CLng(Row.Cells("ID_ARTICULO").Value) & ", " & " ID_SUCURSAL = " & IDSucursal & ", " & " EXISTENCIA= 0,ID_TIPOSALIDA=1,REORDEN=1,MINIMO=1,MAXIMO=1,STATUS=1,FECHAALTA=NOW(),RECORDAR=0 ;", False)

                                        End If
                                        ' The same Compra object carries every detail line. Its
                                        ' per-line fields are overwritten on each pass before
                                        ' AltaDetalleCompra.
                                        .iID_ARTICULO = Row.Cells("ID_ARTICULO").Value
                                        .iID_COMPRA = .iID_COMPRA
                                        If Row.Cells("CANTIDAD").Value > 0 Then
                                            .dCANTIDADTOTAL = Row.Cells("CANTIDAD").Value
                                            .dPRECIOUNITARIO = Row.Cells("PRECIO").Value
                                            .dIMPORTE = Row.Cells("TOTAL").Value

                                            .iID_UNIDAD = 0
                                            .iID_UNIDADPIEZAS = 0
                                            .dPIEZAS = 0
                                            .dRANGO = 0
                                            If Row.Cells("CANTIDAD").Value IsNot DBNull.Value Then
                                                If Row.Cells("CANTIDAD").Value IsNot "" Then
                                                    .dRANGO = Row.Cells("CANTIDAD").Value
                                                End If
                                            End If
                                            .AltaDetalleCompra()
                                            AumentaInventario(Row.Cells("ID_ARTICULO").Value, Row.Cells("CANTIDAD").Value)
                                        End If
                                    End If
                                Next
                                ' Two copies are printed, as Imprimir issues two print calls.
                                Imprimir(.iID_COMPRA)
                            Else
                                ' If AltaCompra returned 0 or less, no detail rows or stock
                                ' changes are written and the withdrawal is cancelled. No message
                                ' is shown, and Limpiar still resets the form.
                                AnularRetiroGasto(FacturaID)
                            End If
                        End With
                        Limpiar()
                    Else
                        DataGridCompraProveedor.Focus()
                    End If
                Else
                    txtFolioCompra.Focus()
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "Guardar()")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Guardar()")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Fills the COMPRA and COMPRADETALLE tables of the ticket dataset for the new purchase. It
    ''' picks the report layout from tipoImpresora and prints two copies. TRUNCATE cuts rather than
    ''' rounds, so a stored 10.129 prints as 10.12. Failures are only logged.
    ''' </summary>
    Private Sub Imprimir(ByVal IDCompraProveedor As Integer)
        Dim objTicket As New DataSetTicketCompraProveedor
        Try
            cnx.DataAdapter(" select C.id_compra,C.id_sucursal,C.fechaalta,TRUNCATE(C.total,2) AS TOTAL,C.id_proveedor,C.folio,P.NOMBRE AS PROVEEDOR,S.NOMBRE AS SUCURSAL " &
                                  "  from compra c inner join sucursal s on (c.ID_SUCURSAL = S.ID_SUCURSAL) " &
                                  " INNER JOIN PROVEEDOR P ON (P.ID_PROVEEDOR = C.ID_PROVEEDOR) WHERE  " &
                                  " C.id_compra= " & IDCompraProveedor & " AND C.id_sucursal=" & IDSucursal & "; ").Fill(objTicket, "COMPRA")

            cnx.DataAdapter(" SELECT ID_COMPRADETALLE,ID_SUCURSAL,ID_COMPRA,ID_COMPRASUCURSAL,A.ID_ARTICULO, " &
                            " TRUNCATE(CANTIDADTOTAL,2) AS CANTIDAD,PRECIOUNITARIO,TRUNCATE(IMPORTE,2) AS IMPORTE,A.NOMBRE AS ARTICULO FROM COMPRADETALLE CD " &
                            " INNER JOIN ARTICULO A ON (CD.ID_ARTICULO = A.ID_ARTICULO) WHERE id_compra=" & IDCompraProveedor & " " &
                            " AND  ID_COMPRASUCURSAL = " & IDSucursal & "; ").Fill(objTicket, "COMPRADETALLE")

            Select Case tipoImpresora.ToUpper
                Case "TERMICA"

                    infoCompraProveedorT.SetDataSource(objTicket)
                    FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedorT
                    infoCompraProveedorT.PrintToPrinter(1, False, 0, 0)
                    infoCompraProveedorT.PrintToPrinter(1, False, 0, 0)

                Case "EPSON"
                    infoCompraProveedorO.SetDataSource(objTicket)
                    FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedorO
                    infoCompraProveedorO.PrintToPrinter(1, False, 0, 0)
                    infoCompraProveedorO.PrintToPrinter(1, False, 0, 0)
                Case Else
                    infoCompraProveedor.SetDataSource(objTicket)
                    FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedor
                    infoCompraProveedor.PrintToPrinter(1, False, 0, 0)
                    infoCompraProveedor.PrintToPrinter(1, False, 0, 0)
            End Select
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Imprimir()")
        End Try
    End Sub
    ''' <summary>
    ''' iniciar leaves the folio and total in place, so they are cleared here after it runs.
    ''' </summary>
    Private Sub Limpiar()
        iniciar()
        txtTotalCompra.Text = ""
        txtFolioCompra.Text = ""
        txtFolioCompra.Focus()
    End Sub
    ''' <summary>
    ''' Recomputes the edited row. The price is rewritten as a formatted string, and TOTAL (column
    ''' 4) becomes price times quantity before the grand total is rebuilt. Example: quantity 3 and
    ''' price 12.5 give PRECIO "12.50" and TOTAL "37.50". The formatted strings are parsed back with
    ''' the current culture, so "1,234.50" reads as 1234.50. Text that cannot be parsed, such as an
    ''' empty cell, ends in the catch and is only logged.
    ''' </summary>
    Private Sub DataGridCompraProveedor_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridCompraProveedor.CellEndEdit
        Dim columnaIndex As Integer = DataGridCompraProveedor.CurrentCell.ColumnIndex
        Dim precioX As Decimal = 0
        Dim cantidad As Decimal = 0
        Dim precio As Decimal = 0
        Dim campo As String = ""
        Dim totaldescuento As Decimal = 0
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Dim selectedRow As DataGridViewRow = DataGridCompraProveedor.CurrentRow
            If selectedRow.Cells("CANTIDAD").Value IsNot Nothing Then
                cantidad = CType(selectedRow.Cells("CANTIDAD").Value, Decimal)
            End If
            If selectedRow.Cells("PRECIO").Value IsNot Nothing Then
                precio = CType(selectedRow.Cells("PRECIO").Value, Decimal)
                DataGridCompraProveedor.Item(3, DataGridCompraProveedor.CurrentRow.Index).Value = Format(precio, "##,####0.00")
            Else
                DataGridCompraProveedor.Item(3, DataGridCompraProveedor.CurrentRow.Index).Value = 0
            End If
            DataGridCompraProveedor.Item(4, DataGridCompraProveedor.CurrentRow.Index).Value = Format(precio * cantidad, "##,####0.00")
            CalcularTotal()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridCompraProveedor_CellEndEdit")
        End Try
    End Sub
    ''' <summary>
    ''' Sums every TOTAL cell that is neither DBNull nor Nothing. The cells hold formatted strings
    ''' that CType parses back to Decimal. Example: "37.50" and "1,200.00" give "1,237.50".
    ''' </summary>
    Private Sub CalcularTotal()
        Dim total As Decimal = 0
        Try
            For Each row As Object In DataGridCompraProveedor.Rows
                If row.Cells("TOTAL").Value IsNot DBNull.Value Then
                    If row.cells("total").value IsNot Nothing Then
                        total += CType(row.Cells("TOTAL").Value, Decimal)
                    End If
                End If
            Next
            txtTotalCompra.Text = Format(total, "##,##0.00")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CalcularTotal")
        End Try
    End Sub
    ''' <summary>
    ''' Reprints one copy of a purchase loaded through btnBuscar. It first checks that the folio and
    ''' id shown match an active compra. lbIDSucursal is filled only by the lookup, so without it
    ''' nothing prints.
    ''' </summary>
    Private Sub TSReimprimir_Click(sender As Object, e As EventArgs) Handles TSReimprimir.Click
        Dim objTicket As New DataSetTicketCompraProveedor
        Dim Cadena As String = ""
        Try
            If cnx.devolverRegistro(Me.Name, "select id_compra from compra where status=1 and folio='" & MySqlHelper.EscapeString(Trim(txtFolioCompra.Text)) & "' and id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "';") = True Then
                If Trim(txtIDCompra.Text).Length > 0 And Trim(lbIDSucursal.Text).Length > 0 Then

                    cnx.DataAdapter(" select C.id_compra,C.id_sucursal,C.fechaalta,TRUNCATE(C.total,2) AS TOTAL,C.id_proveedor,C.folio,P.NOMBRE AS PROVEEDOR,S.NOMBRE AS SUCURSAL " &
                                  "  from compra c inner join sucursal s on (c.ID_SUCURSAL = S.ID_SUCURSAL) " &
                                  " INNER JOIN PROVEEDOR P ON (P.ID_PROVEEDOR = C.ID_PROVEEDOR) WHERE  " &
                                  " C.id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "' and c.id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "'; ").Fill(objTicket, "COMPRA")
                    cnx.DataAdapter(" SELECT ID_COMPRADETALLE,ID_SUCURSAL,ID_COMPRA,ID_COMPRASUCURSAL,A.ID_ARTICULO, " &
                            " TRUNCATE(CANTIDADTOTAL,2) AS CANTIDAD,PRECIOUNITARIO,TRUNCATE(IMPORTE,2) AS IMPORTE,A.NOMBRE AS ARTICULO FROM COMPRADETALLE CD " &
                            " INNER JOIN ARTICULO A ON (CD.ID_ARTICULO = A.ID_ARTICULO) WHERE Cd.id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "' " &
                            " and cd.id_comprasucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "'; ").Fill(objTicket, "COMPRADETALLE")

                    Select Case tipoImpresora.ToUpper
                        Case "TERMICA"

                            infoCompraProveedorT.SetDataSource(objTicket)
                            FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedorT
                            infoCompraProveedorT.PrintToPrinter(1, False, 0, 0)

                        Case "EPSON"
                            infoCompraProveedorO.SetDataSource(objTicket)
                            FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedorO
                            infoCompraProveedorO.PrintToPrinter(1, False, 0, 0)
                        Case Else
                            infoCompraProveedor.SetDataSource(objTicket)
                            FormReporte.CrystalReportViewer1.ReportSource = infoCompraProveedor
                            infoCompraProveedor.PrintToPrinter(1, False, 0, 0)
                    End Select
                    txtFolioCompra.Text = ""
                    Limpiar()
                End If
            Else
                ShowMsg("NO SE ENCUENTRA EL FOLIO QUE TRATA DE REIMPRIMIR", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSReimprimir_Click()")
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form. F9 saves only while the Save button is visible and enabled, which
    ''' blocks saving while a looked-up purchase is displayed.
    ''' </summary>
    Private Sub FormCompraProveedor_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                TSSalir_Click(sender, e)
            End If
            If e.KeyCode = Keys.F9 Then
                If TSGuardar.Visible And TSGuardar.Enabled Then
                    TSGuardar_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormCompraProveedor_KeyDown")
        End Try
    End Sub
    Private Sub txtFolioCompra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolioCompra.KeyPress
        funciones.TAB(e)
    End Sub
    Private Sub ComboProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboProveedor.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtIDCompra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIDCompra.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtFechaActual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFechaActual.KeyPress
        funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' Lists today's active purchases of this branch for the user to pick one. Indexes 0, 2 and 1
    ''' are the positions of ID_COMPRA, FOLIO and ID_SUCURSAL in this select list, in the same order
    ''' as the three controls passed. An empty folio afterwards means nothing was picked, and the
    ''' form resets.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            txtFolioCompra.Text = ""
            txtIDCompra.Text = ""
            lbIDSucursal.Text = ""
            ClassBusquedas.MuestraUsuario(cnx.DataTable("select c.ID_COMPRA,c.ID_SUCURSAL,c.FOLIO, group_concat(truncate(cd.CANTIDADTOTAL,0),' - ',a.nombre) as ARTICULOS,c.subtotal as IMPORTE, p.nombre " &
                                                        " from compra c " &
                                                        " inner join compradetalle cd on (cd.id_compra=c.id_compra and cd.ID_COMPRASUCURSAL=c.id_sucursal) " &
                                                        " inner join articulo a on (a.id_articulo=cd.id_articulo) " &
                                                        " inner join proveedor p on (p.id_proveedor = c.id_proveedor) " &
                                                        " where c.id_sucursal='" & IDSucursal & "' and date(c.fechaalta)=date(now()) " &
                                                        " and c.status=1 group by c.id_compra;"), txtIDCompra, txtFolioCompra, lbIDSucursal, 0, 2, 1, Me, 0, False)
            If Trim(txtFolioCompra.Text).Length = 0 Then
                Limpiar()
            Else
                ' After a pick, the form switches to view mode: Save is off and Reprint is on.
                ' Cancel is on only while the box has no cut.
                DataGridCompraProveedor.Rows.Clear()
                TSReimprimir.Enabled = True
                TSGuardar.Enabled = False
                If venta.cajaTieneCorte(Me.Name) = False Then
                    TSCancelar.Enabled = True
                Else
                    TSCancelar.Enabled = False
                End If

                ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
                ' grid filled below is not replaced by the provider's catalog.
                ComboProveedor.SelectedValue = cnx.DevolverCAMPO(Me.Name, "select id_proveedor from compra where  id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "'  and id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "' and status=1 limit 1;")

                Dim dr As MySqlDataReader = cnx.consulta("select cd.id_articulo,a.nombre,cd.CANTIDADTOTAL,cd.preciounitario,cd.importe,c.factura " &
                                     " from compra c " &
                                     " inner join compradetalle cd on (cd.id_compra=c.id_compra and cd.ID_COMPRASUCURSAL=c.id_sucursal) " &
                                     " inner join articulo a on (a.id_articulo=cd.id_articulo) " &
                                     " where c.id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "' " &
                                     " and c.id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "' " &
                                     " and date(c.fechaalta)=date(now()) and c.status=1;")
                If dr.HasRows Then
                    While dr.Read()
                        Me.DataGridCompraProveedor.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4))
                        ' c.factura holds the cash-withdrawal id when the purchase was a gasto.
                        ' Every row repeats the same header value, so the last row read sets the
                        ' box.
                        If dr.GetValue(5) IsNot DBNull.Value Then
                            txtIdRetiroGasto.Text = dr.GetValue(5)
                        Else
                            txtIdRetiroGasto.Text = ""
                        End If
                    End While
                End If
                dr.Close()
                cnx.Desconecta()
                CalcularTotal()
                funciones.AlternarColoresGrid(DataGridCompraProveedor)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click")
        End Try
    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        Limpiar()
    End Sub

    ''' <summary>
    ''' Cancels a looked-up purchase from today. The box must have no cut, and if the purchase took
    ''' cash, that movement's shift must not be closed. A reason and a coordinator authorization are
    ''' required. The compra, its details and its inventory movement records are then set to status
    ''' 0, the linked withdrawal is cancelled, stock is reduced by each grid line, and the
    ''' authorization is logged.
    ''' </summary>
    Private Sub TSCancelar_Click(sender As Object, e As EventArgs) Handles TSCancelar.Click
        Dim msg As String = ""
        Try
            If venta.cajaTieneCorte(Me.Name) = False Then

                If Trim(lbIDSucursal.Text).Length > 0 And Trim(txtIDCompra.Text).Length > 0 Then
                    If Trim(txtIdRetiroGasto.Text).Length > 0 Then
                        If cnx.devolverRegistro(Me.Name, "select * from CAJAMOVIMIENTO C inner join cajaturno t on (t.id_cajaturno=c.id_cajaturno and t.id_sucursal=c.id_cajaturnosucursal) WHERE c.id_movimientocaja='" & MySqlHelper.EscapeString(Trim(txtIdRetiroGasto.Text)) & "' AND c.ID_SUCURSAL='" & IDSucursal & "' and t.status=1 and t.finturno=1;") Then
                            ShowMsg("NO SE PUEDE CANCELAR UNA COMPRA QUE AFECTA CAJA CUANDO YA SE HA CERRADO SU TURNO", ShowMsgImage.Info)
                            Exit Sub
                        End If
                    End If
                    ' The supervisor globals are zeroed before the dialog. FormAutorizaciones is
                    ' expected to fill them, and leaving both at 0 is read as not authorized.
                    IDUsuarioSupervisor = 0
                    IDUsuarioSupervisorSuc = 0

                    msg = InputBox("INGRESA EL MOTIVO DE LA CANCELACIÓN DEL FOLIO", "COMPRAS A PROVEEDOR")

                    If Trim(msg).Length <= 0 Then
                        ShowMsg("ES NECESARIO ESPECIFICAR EL MOTIVO DE LA CANCELACIÓN", ShowMsgImage.Alert)
                        Exit Sub
                    End If

                    FormAutorizaciones.opcion = "COORDINADOR"
                    FormAutorizaciones.ShowDialog()

                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        Exit Sub
                    End If

                    ' The left joins let the header and details be cancelled even when no
                    ' inventory movement rows exist for the purchase. Only purchases created today
                    ' that are still active are matched.
                    cnx.manipuladorDatos("update compra c " &
                        " inner join compradetalle cd on (cd.id_compra=c.id_compra and cd.ID_COMPRASUCURSAL=c.id_sucursal) " &
                        " left join inventariomovimiento i on (i.ID_TABLA = c.id_compra and i.tabla='COMPRA' and i.id_sucursal=c.id_sucursal) " &
                        " left join inventariomovimientodetalle id on (id.id_inventariomovimiento=i.id_inventariomovimiento " &
                        " and id.id_inventariomovimientosucursal=i.id_sucursal) " &
                        " left JOIN inventariomovimientodetalleprecio idp on (idp.ID_INVENTARIOMOVIMIENTODETALLE=id.ID_INVENTARIOMOVIMIENTODETALLE " &
                        " and idp.ID_INVENTARIOMOVIMIENTODETALLESUCURSAL=id.id_sucursal) " &
                        " set c.status=0,cd.status=0,i.status=0,id.status=0,idp.status=0,c.actualizacion=now(), " &
                        " c.id_usuariocancela='" & IDUsuarioSupervisor & "', " &
                        " c.id_usuariocancelasucursal='" & IDUsuarioSupervisorSuc & "',c.fechacancela=now(), " &
                        " c.id_sucursalactualiza='" & IDSucursal & "', " &
                        " cd.actualizacion=now(), i.actualizacion=now(), id.actualizacion=now(),idp.actualizacion=now() " &
                        " where c.id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "' and c.id_compra='" & MySqlHelper.EscapeString(Trim(txtIDCompra.Text)) & "' " &
                        " and date(c.fechaalta)=date(now()) and c.status=1;", False)

                    If Trim(txtIdRetiroGasto.Text).Length > 0 Then
                        cnx.manipuladorDatos("update cajamovimiento c set  c.actualizacion=now(),status=0 " &
                                " where c.id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDSucursal.Text)) & "' and c.id_movimientocaja='" & MySqlHelper.EscapeString(Trim(txtIdRetiroGasto.Text)) & "' " &
                                " and date(c.fechaalta)=date(now()) and c.status=1;", False)
                    End If

                    ' Stock goes down by the quantities shown in the grid, which btnBuscar loaded
                    ' from the saved detail.
                    For i As Integer = 0 To DataGridCompraProveedor.RowCount - 1 Step 1
                        DisminuyeInventario(DataGridCompraProveedor.Rows.Item(i).Cells("id_articulo").Value, DataGridCompraProveedor.Rows.Item(i).Cells("cantidad").Value)
                    Next
                    cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, Trim(txtIDCompra.Text), "COMPRA", Trim(msg), IDUsuario, IDUsuarioSuc)
                    ShowMsg("SE CANCELÓ EL FOLIO " & Trim(txtFolioCompra.Text) & " CORRECTAMENTE", ShowMsgImage.Info)
                    Limpiar()
                End If
            Else
                ShowMsg("UNA VEZ ECHO EL CORTE DE CAJA NO SE PUEDE CANCELAR LA COMPRA.", ShowMsgImage.Alert)
                Exit Sub
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSCancelar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the full article list for this branch. The picked row's NUM and NOMBRE columns (0 and
    ''' 1) fill lbIdArticulo and txtArticulo.
    ''' </summary>
    Private Sub btnBuscarArticulo_Click(sender As Object, e As EventArgs) Handles btnBuscarArticulo.Click
        Try
            ClassBusquedas.MuestraArticulo(DataTableArticulos(False), Me.lbIdArticulo, Me.txtArticulo, 0, 1, Me, 5)
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnBuscarArticulo_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscarArticulo_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Returns articles that have an active inventory row in the current branch, with their unit.
    ''' When Filtrar is True, the list is narrowed to names containing the search text. A
    ''' MySqlException gives an empty table; other exceptions reach the caller.
    ''' </summary>
    Private Function DataTableArticulos(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim Cadena As String
        Dim dt As New DataTable
        Try
            If Filtrar Then
                Cadena = " and NOMBRE LIKE '%" & MySqlHelper.EscapeString(txtArticulo.Text) & "%'"
            Else
                Cadena = ""
            End If
            Return cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, NOMBRE, " &
                 " U.UNIDAD " &
                 " FROM  " &
                 " articulo a " &
                 " inner join  " &
                 " inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)  " &
                 "  " &
                 " left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " &
                 " where i.STATUS = 1 and " &
                 " i.ID_SUCURSAL=" & IDSucursal & " " & Cadena & " ;")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTableArticulos")
            Return dt
        End Try
    End Function
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        Try
            If txtCantidad.Text.Length > 0 Then
                funciones.TAB(e)
            End If

            funciones.SoloNumeros(e)

            funciones.SoloUnPunto(txtCantidad.Text, e, True)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtCantidad_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Enter with a value already typed moves focus to btnAgregar, so the line can be added from
    ''' the keyboard.
    ''' </summary>
    Private Sub txtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotal.KeyPress
        Try
            If txtTotal.Text.Length > 0 Then
                If e.KeyChar = Chr(13) Then
                    btnAgregar.Focus()
                End If
            End If

            funciones.SoloNumeros(e)

            funciones.SoloUnPunto(txtTotal.Text, e, True)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtTotal_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a manually chosen article line. The quantity and the total paid must be numeric and
    ''' non-zero. The unit price is derived as total / quantity to 4 decimals, for example 100 / 3
    ''' gives 33.3333. Nothing is added unless an article id was picked. The row stores the typed
    ''' total as is, since CellEndEdit does not run for rows added in code.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim total As Decimal = 0
        Dim cantidad As Decimal = 0
        Dim subtotal As Decimal = 0
        Try
            If Trim(txtCantidad.Text).Length <= 0 Then
                txtCantidad.Focus()
                ShowMsg("DEBES INGRESAR LA CANTIDAD DEL PRODUCTO, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If Trim(txtTotal.Text).Length <= 0 Then
                txtTotal.Focus()
                ShowMsg("DEBES INGRESAR EL TOTAL DE LO QUE SE PAGO POR EL PRODUCTO, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If IsNumeric(txtCantidad.Text) Then
                cantidad = txtCantidad.Text
            Else
                txtCantidad.Focus()
                ShowMsg("INGRESA LA CANTIDAD CORRECTA, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If IsNumeric(txtTotal.Text) Then
                subtotal = txtTotal.Text
            Else
                txtTotal.Focus()
                ShowMsg("INGRESA EL TOTAL CORRECTO, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If cantidad = 0 Then
                txtCantidad.Focus()
                ShowMsg("LA CANTIDAD DEBE SER MAYOR A 0, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If subtotal = 0 Then
                txtTotal.Focus()
                ShowMsg("EL TOTAL DEBE SER MAYOR A 0, POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If Trim(lbIdArticulo.Text).Length > 0 Then
                total = subtotal / cantidad
                Me.DataGridCompraProveedor.Rows.Add(lbIdArticulo.Text, _
                                                    txtArticulo.Text, _
                                                    txtCantidad.Text, _
                                                    FormatNumber(total, 4), _
                                                    txtTotal.Text)
                LimpiarArticulo()
                CalcularTotal()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAgregar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Each change to the search text re-queries the filtered articles and shows them with the id
    ''' column hidden. Clearing the text resets the article inputs instead. LimpiarArticulo sets the
    ''' already-empty text again, which does not raise this event a second time.
    ''' </summary>
    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged
        Try
            With mClassArticulo
                If Not txtArticulo.Text.Length = 0 Then
                    .LlenarGrid(DataTableArticulos(True))
                    .m_DataGridView.Columns.Item(0).Visible = False
                    .m_DataGridView.Columns.Item(1).MinimumWidth = 300
                    .showList()
                Else
                    LimpiarArticulo()
                End If
            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "txtArticulo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtArticulo_TextChanged")
        End Try
    End Sub
    Public Sub LimpiarArticulo()
        txtArticulo.Text = ""
        lbIdArticulo.Text = ""
        txtCantidad.Text = ""
        txtTotal.Text = ""
    End Sub
    ''' <summary>
    ''' Keeps the search going while the results grid has focus. Letters, digits and spaces are
    ''' appended to txtArticulo and backspace removes its last character, and each change re-runs
    ''' the search through TextChanged. Other keys are ignored.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtArticulo.Text = txtArticulo.Text & e.KeyChar
            Else
                If e.KeyChar = Convert.ToChar(Keys.Back) Then
                    If txtArticulo.Text.Length > 0 Then
                        txtArticulo.Text = Mid(txtArticulo.Text, 1, Len(txtArticulo.Text) - 1)
                    End If
                Else
                    If e.KeyChar = Convert.ToChar(Keys.Space) Then
                        txtArticulo.Text = txtArticulo.Text & " "
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub
    ''' <summary>
    ''' Focus returns to the search box when the results grid loses it.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_Leave(sender As Object, e As EventArgs) Handles DataGridBusquedaCodigo.Leave
        txtArticulo.Focus()
    End Sub

    Private Sub txtArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArticulo.KeyPress
        funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' Adds the quantity to the article's existence in the current branch and stamps the update
    ''' with the local clock. Guardar creates the inventory row first when it is missing.
    ''' </summary>
    Public Sub AumentaInventario(ByVal IdArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia + " & Cantidad & ",actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE id_articulo = " & IdArticulo & " AND id_sucursal = " & IDSucursal, False)
    End Sub

    ''' <summary>
    ''' Mirror of AumentaInventario: subtracts the quantity, and TSCancelar calls it for each line
    ''' of a cancelled purchase.
    ''' </summary>
    Public Sub DisminuyeInventario(ByVal IdArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia - " & Cantidad & ",actualizacion =  '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE id_articulo = " & IdArticulo & " AND id_sucursal = " & IDSucursal, False)
    End Sub

End Class
