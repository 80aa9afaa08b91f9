' Records a merma (an inventory outflow) for the branch in IDSucursal from a grid of articles,
' behind a confirmation and an authorization dialog. Load binds two BusquedaGrid lookups to the
' article textboxes, and AgregarArticulos and AgregarArticulosDetalles validate the entry fields
' before adding non-duplicate rows to their grids. Alta writes one movement header through the
' shared inventario object, then writes a detail line and a stock decrease for each grid row, also
' deducting the listed components of articles 233 and 236. Afterwards limpiar resets the form and
' the merma and folio views are reloaded. RetiroMerma checks a chosen date for a captured merma
' and for an existing withdrawal record.
Option Explicit On

Partial Public Class FormMermaSucursal
    Inherits System.Windows.Forms.Form

    Private Sub FormMermaSucursal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each lookup ties a textbox to its own result grid with the same settings. btnNuevo runs
        ' this handler again, so both lookups are rebuilt after a reset.
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtNombreArticulo, DataGridBusquedaCodigo)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False ' No muestra todo l nombre del producto debajo
            .ShowDialog = True
            .Forma = 13
        End With

        mClassArticuloRevisado = New BusquedaGrid
        With mClassArticuloRevisado
            .Iniciar(txtArticuloRevisado, DataGridBusquedaCodigoDetalle)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False ' No muestra todo l nombre del producto debajo
            .ShowDialog = True
            .Forma = 13
        End With

    End Sub


    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Alta()
    End Sub


    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The checks are nested in order: confirmation, then a non-empty grid, then authorization. The
    ''' authorization dialog therefore opens only when the list has rows. The function returns True
    ''' on every path, including cancel, so its result does not show whether anything was saved.
    ''' </summary>
    Private Function Alta() As Boolean
        ' ======================
        ' Aquí solo hago el alta, no modifico, elimono cambio o actualizo, puedo dejarlos así.
        ' ======================

        If funciones.MensajeRespuesta("REVISE QUE LOS DATOS SEAN CORRECTOS." & vbCrLf & "¿DESEA CAPTURAR LA MERMA DE LOS PRODUCTOS?") = vbOK Then
            If DataGridMovimientoInventario.RowCount > 0 Then
                ' Autorizar is declared without a return type, so its result is converted here.
                If CBool(Autorizar("MERMA")) Then
                    Dim dt As DataTable
                    ' inventario carries state between calls. The header fields set here and the
                    ' article and quantity properties overwritten for each line are what every
                    ' Alta and Actualiza call below reads.
                    With inventario
                        .iID_TIPOMOVIMIENTOINVENTARIO = ComboTipoMovimientoInventario.SelectedValue
                        .sDETALLES = txtDetalles.Text
                        .iID_SUCURSAL = IDSucursal

                        ' The header has to be written before the loop, because every detail line
                        ' is added through the same object afterwards.
                        .AltaMovimientoInventario("", "", 0, 0)
                        For Each row As DataGridViewRow In DataGridMovimientoInventario.Rows
                            .iID_ARTICULO = row.Cells("ID_ARTICULO").Value
                            .dCANTIDAD = row.Cells("CANTIDAD").Value
                            ' For a plain row the partial and total quantities are equal.
                            .dCANTIDADTOTAL = row.Cells("CANTIDAD").Value

                            .AltaDetallesMovimientoInventario("", 0, False, "")
                            ' Each detail line is paired with its own stock decrease, so the
                            ' record and the stock change one article at a time.
                            .ActualizaDisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)

                            ' Article 233 also deducts its components from compuestodetalle,
                            ' scaled by the row quantity. For example, a component with cantidad
                            ' 0.25 on a row of 4 gives a line of 0.25 × 4 = 1. Only the ids in the
                            ' IN list with status 1 are used. If none match, only the article
                            ' itself is deducted.
                            If row.Cells("ID_ARTICULO").Value = 233 Then 'LLEVA TRITURADOS DE HUESO
                                dt = New DataTable
                                dt = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 233 AND id_articulo IN (66,69,121,124,247) AND status = 1;")
                                For i As Integer = 0 To dt.Rows.Count - 1
                                    .iID_ARTICULO = dt.Rows(i).Item("ID_ARTICULO")
                                    .dCANTIDAD = dt.Rows(i).Item("CANTIDAD") * row.Cells("CANTIDAD").Value
                                    .dCANTIDADTOTAL = dt.Rows(i).Item("CANTIDAD") * row.Cells("CANTIDAD").Value

                                    .AltaDetallesMovimientoInventario("", 0, False, "")
                                    .ActualizaDisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)
                                Next
                            ElseIf row.Cells("ID_ARTICULO").Value = 236 Then ' CHICHARRÓN
                                dt = New DataTable
                                ' Same expansion for article 236, with its own fixed list of
                                ' component ids.
                                dt = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 236 AND id_articulo IN (121,124,245) AND status = 1;")
                                For i As Integer = 0 To dt.Rows.Count - 1
                                    .iID_ARTICULO = dt.Rows(i).Item("ID_ARTICULO")
                                    .dCANTIDAD = dt.Rows(i).Item("CANTIDAD") * row.Cells("CANTIDAD").Value
                                    .dCANTIDADTOTAL = dt.Rows(i).Item("CANTIDAD") * row.Cells("CANTIDAD").Value

                                    .AltaDetallesMovimientoInventario("", 0, False, "")
                                    .ActualizaDisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)
                                Next
                            End If
                        Next

                    End With
                    ' The form is cleared before MostrarMerma and MostrarFolio run, so the
                    ' reloaded views follow the saved movement.
                    limpiar()
                    MostrarMerma()
                    MostrarFolio()
                    ShowMessage.ShowMsg("SE CAPTURÓ LA MERMA CON ÉXITO.", ShowMsgImage.Info)
                End If
            Else
                ShowMessage.ShowMsg("AGREGUE AL MENOS 1 ARTICULO, " & vbCrLf & "PARA PODER DAR SALIDA DE INVENTARIO", ShowMsgImage.Alert)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Adds the selected article and quantity to DataGridMovimientoInventario, which Alta reads by
    ''' the column names ID_ARTICULO and CANTIDAD.
    ''' </summary>
    Private Sub AgregarArticulos()

        Try
            funciones.RecorrerControles(GroupArticulos, True)

            ' If RecorrerControles leaves the form-level flag validar set, the add is abandoned.
            ' The flag is reset here so the next attempt is not blocked.
            If validar = True Then
                validar = False
                Exit Sub
            End If

            ' The checks run in order and stop at the first failure, putting focus on the field at
            ' fault: article chosen, quantity present, numeric, above 0, and within the maximum.
            If Trim(lblIDArticulo.Text).Length = 0 Then
                ShowMessage.ShowMsg("SELECCIONE EL ARTÍCULO CORRECTAMENTE", ShowMsgImage.Alert)
                txtNombreArticulo.Focus()
                Exit Sub
            ElseIf Trim(txtCantidad.Text).Length = 0 Then
                ShowMessage.ShowMsg("INTRODUZCA LA CANTIDAD DE MERMA POR FAVOR", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            ElseIf Not IsNumeric(txtCantidad.Text) Then
                ShowMessage.ShowMsg("LA CANTIDAD DEBE SER NUMÉRICA", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            ElseIf CDec(txtCantidad.Text) <= 0 Then
                ShowMessage.ShowMsg("LA CANTIDAD DEBE SER MAYOR A 0", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            ElseIf fnValidaMaximo() = False Then
                ShowMessage.ShowMsg("LA CANTIDAD SUPERA SU MÁXIMO DEFINIDO", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            End If

            ' Duplicates are detected by ID_ARTICULO. The values are added in column order: id,
            ' name, quantity, unit.
            If funciones.BuscarTextoGrid(lblIDArticulo.Text, "ID_ARTICULO", DataGridMovimientoInventario) = False Then
                With DataGridMovimientoInventario
                    .Rows.Add(lblIDArticulo.Text, txtNombreArticulo.Text, txtCantidad.Text, txtUnidad.Text)
                    funciones.AlternarColoresGrid(DataGridMovimientoInventario)
                    funciones.RecorrerControles(GroupArticulos, False)
                    txtNombreArticulo.Focus()
                End With
            Else
                ShowMessage.ShowMsg("EL ARTÍCULO YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AgregarArticulos")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same flag and validation steps as AgregarArticulos, but with no maximum check and
    ''' on the detail group and grid.
    ''' </summary>
    Private Sub AgregarArticulosDetalles()

        Try
            funciones.RecorrerControles(GroupArticulosDetalle, True)

            If validar = True Then
                validar = False
                Exit Sub
            End If

            If Trim(lblIDArticuloRevisado.Text).Length = 0 Then
                ShowMessage.ShowMsg("SELECCIONE EL ARTÍCULO CORRECTAMENTE", ShowMsgImage.Alert)
                txtArticuloRevisado.Focus()
                Exit Sub
            ElseIf Trim(txtCantidadRevisada.Text).Length = 0 Then
                ShowMessage.ShowMsg("INTRODUZCA LA CANTIDAD DE MERMA POR FAVOR", ShowMsgImage.Alert)
                txtCantidadRevisada.Focus()
                Exit Sub
            ElseIf Not IsNumeric(txtCantidadRevisada.Text) Then
                ShowMessage.ShowMsg("LA CANTIDAD DEBE SER NUMÉRICA", ShowMsgImage.Alert)
                txtCantidadRevisada.Focus()
                Exit Sub
            ElseIf CDec(txtCantidadRevisada.Text) <= 0 Then
                ShowMessage.ShowMsg("LA CANTIDAD DEBE SER MAYOR A 0", ShowMsgImage.Alert)
                txtCantidadRevisada.Focus()
                Exit Sub
            End If

            ' Duplicates are matched on ID_ARTICULODETALLE. The third column is always added as 0
            ' and the entered quantity goes in the fourth.
            If funciones.BuscarTextoGrid(lblIDArticuloRevisado.Text, "ID_ARTICULODETALLE", grdMermaDetalles) = False Then
                With grdMermaDetalles
                    .Rows.Add(lblIDArticuloRevisado.Text, txtArticuloRevisado.Text, 0, txtCantidadRevisada.Text)
                    funciones.AlternarColoresGrid(grdMermaDetalles)
                    funciones.RecorrerControles(GroupArticulosDetalle, False)
                    txtArticuloRevisado.Focus()
                End With
            Else
                ShowMessage.ShowMsg("EL ARTÍCULO YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AgregarArticulosDetalles")
        End Try

    End Sub

    ''' <summary>
    ''' Opens FormAutorizacionesSimples modally with the permission name, then reads the outcome
    ''' from the global IDUsuarioMerma after it closes. A value of 0 means not authorized.
    ''' </summary>
    Private Function Autorizar(permiso As String)
        Try
            FormAutorizacionesSimples.opcion = permiso
            FormAutorizacionesSimples.ShowDialog()
            ' Resetting the id first keeps a denied attempt from keeping a previous authorizer's
            ' id.
            id_usuarioautorizo = 0

            If ModuloVariablesGlobales.IDUsuarioMerma = 0 Then
                Return False
            Else
                id_usuarioautorizo = ModuloVariablesGlobales.IDUsuarioMerma
                Return True
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "FormHojaCorte", "Autorizar")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "FormHojaCorte", "Autorizar")
            Return False
        End Try
    End Function

    Private Sub DataGridMovimientoInventario_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim Mensaje As MsgBoxResult
        Try
            ' Only rows whose first cell holds a value can be removed, and only after the user
            ' confirms.
            If IsNothing(DataGridMovimientoInventario.Item(0, DataGridMovimientoInventario.CurrentRow.Index).Value) = False Then
                Mensaje = MsgBox("¿Desea eliminar este articulo de la lista?", MsgBoxStyle.OkCancel, "Mi Tienda")
                If Mensaje = vbOK Then
                    DataGridMovimientoInventario.Rows.RemoveAt(DataGridMovimientoInventario.CurrentRow.Index)
                End If
            End If
        Catch ex As Exception
            funciones.Mensaje(ex.Message, 1)
            cnx.Log(ex.Message, Me.Name, "DataGridMovimientoInventario_CellDoubleClick")
        End Try
    End Sub

#Region "CONFIGURACIÓN MERMA"
    ''' <summary>
    ''' Fills txtUnidad with the principal unit of the selected article from ClassCompra, then
    ''' clears and focuses the quantity so it is entered in that unit.
    ''' </summary>
    Public Sub Mostrarunidad()
        compra = New ClassCompra
        With compra
            .iID_ARTICULO = lblIDArticulo.Text

            txtUnidad.Text = .DevolverUnidadPrincipal
            txtCantidad.Clear()
            txtCantidad.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Loads the article's MAXIMO_AUTOMATICO into lblMaximo, which fnValidaMaximo reads.
    ''' </summary>
    Public Sub sbObtenerMaximo()
        Dim maximo = ""

        Try
            ' Resetting to "0" first means an article with no inventory record, or a failed query,
            ' ends with no limit.
            lblMaximo.Text = "0"
            ' Val turns non-numeric label text into 0, so the query always gets a number.
            maximo = cnx.DevolverCAMPO(Me.Name, "SELECT MAXIMO_AUTOMATICO FROM INVENTARIO WHERE ID_ARTICULO = " & CLng(Val(lblIDArticulo.Text)) & ";")

            If maximo <> "" Then
                lblMaximo.Text = maximo
            End If

        Catch ex As Exception
            cnx.Log(ex.ToString(), Me.Name, "sbObtenerMaximo")
        End Try
    End Sub

    Private Function fnValidaMaximo() As Boolean
        Try
            ' The limit applies only when a positive maximum is set.
            If Decimal.Parse(txtCantidad.Text) > Decimal.Parse(lblMaximo.Text) And Decimal.Parse(lblMaximo.Text) > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            cnx.Log(ex.ToString(), Me.Name, "fnValidaMaximo")
        End Try
    End Function

    ''' <summary>
    ''' Resets the form, re-enables entry and reruns Load so both lookups start fresh.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        limpiar()
        txtCantidad.Enabled = True
        btnBusquedaArticulo.Enabled = True
        FormMermaSucursal_Load(sender, e)
    End Sub

    Private Sub limpiar()
        ' Clears every control on the form. The grid is emptied and the folio refreshed separately
        ' after that.
        funciones.RecorrerControles(Me, False)
        lblIDSucursal.Text = ""
        MostrarFolio()
        limpiarGrid()
        btnAgregar.Enabled = True
        TSCancelar.Visible = False
        TSGuardar.Visible = True
    End Sub

    Private Sub limpiarGrid()
        DataGridMovimientoInventario.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Finds the latest active movement of the merma-type movement for this branch on the selected
    ''' date. When there is none, the user is told, but the flow still continues.
    ''' </summary>
    Private Sub RetiroMerma()
        Dim idHistorialMerma As String
        Try
            Dim hayMerma = cnx.devolverRegistro(Name, "select im.id_inventariomovimiento  from inventariomovimiento im  " _
                       & " where im.ID_TIPOMOVIMIENTOINVENTARIO = (select ID_TIPOMOVIMIENTOINVENTARIO from tipomovimientoinventario where merma=1 and status=1 limit 1) " _
                       & " and im.id_sucursal=" & IDSucursal & " and date(im.fechaalta)='" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString) & "' and im.status=1 " _
                       & " order by im.fechaalta desc limit 1; ")
            If Not hayMerma Then
                ShowMessage.ShowMsg("No se ha capturado la merma con la fecha seleccionada", ShowMsgImage.Info, "MI TIENDA")
            End If

            idHistorialMerma = cnx.DevolverCAMPO(Me.Name, "SELECT id_historial_merma FROM historial_merma WHERE id_sucursal = " & IDSucursal & " AND DATE(fechamerma) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value) & "' limit 1;")
            ' A history record on a past date counts as already withdrawn. On today's date the
            ' code always continues, for example a record from yesterday stops here, while one
            ' from today is passed on with its id.
            If idHistorialMerma <> "" And dtpFecha.Value.ToShortDateString <> DateTime.Now.ToShortDateString Then
                ShowMessage.ShowMsg("La merma con la fecha seleccionada ya ha sido retirada", ShowMsgImage.Info, "MI TIENDA")
            Else
                ' When no history record exists, 0 is passed as the id.
                ObtenerArticulosMerma(IIf(idHistorialMerma = "", 0, idHistorialMerma), hayMerma)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "RetiroMerma")
        End Try
    End Sub

#End Region

End Class
