Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region
#Region "Metodos"
    ''' <summary>
    ''' Metodo para eliminar promociones agregardas en el datagrid
    ''' </summary>
    ''' <param name="arregloIds">Arreglo de ids que fueron eliminados del datagrid</param>
    ''' <remarks>Este metodo valida si los id eliminados son los mismos que los que contienen las promociones. Si todos los ids removidos por el cliente en la promocion son los mismos que contiene la misma, se remueve la promocion del datagrid</remarks>
    Private Sub EliminaPromoVenta(Optional ByVal arregloIds As String = "")
        Dim arregloAplica() As String
        Dim arrIDs() As String
        Dim valor, IDQuitar As String
        Dim id As String = ""
        Dim aplica As String = ""
        Dim quitarID As String = ""
        Dim flag As Boolean = False
        Try
            'Comparamos si la cantidad removida en el datagrid corresponde a la requerida para aplicar la promocion
            For i As Integer = (DataGridVenta.Rows.Count() - 1) To 0 Step -1
                If i > DataGridVenta.Rows.Count() - 1 Then Continue For
                'Primeramente hay que validar si la promocion se cumplio. Esto es cuando la compra minima es menor al total de la venta
                If Not (DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString() = "") And DataGridVenta.Rows(i).Cells("promo").Value = 1 And Not (DataGridVenta.Rows(i).Cells("cantidad").Value.ToString() = "") And Not (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "") Then
                    ' If the promotion's minimum purchase is above the current total, the
                    ' promotion no longer applies. Every row with the same id_promocion is
                    ' removed, and each row's column 4 is subtracted from the total.
                    If Not (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "") And Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString()) > Convert.ToDouble(txtTotalVenta.Text) Then
                        id = DataGridVenta.Rows(i).Cells("id_promocion").Value
                        'Validamos que el producto que va a quitar del datagrid este incluido en la promocion
                        For j As Integer = (DataGridVenta.Rows.Count() - 1) To 0 Step -1
                            If DataGridVenta.Rows(j).Cells("promo").Value = 1 And Not (DataGridVenta.Rows(j).Cells("id_promocion").Value.ToString() = "") Then
                                If DataGridVenta.Rows(j).Cells("id_promocion").Value = id Then
                                    'decrementamos el monto total
                                    txtTotalVenta.Text = Format(CDec(txtTotalVenta.Text - DataGridVenta.Rows(j).Cells(4).Value), "##,##0.00")
                                    'removemos el renglon en el datagrid
                                    DataGridVenta.Rows.RemoveAt(j)
                                End If
                            End If
                        Next
                    ElseIf Not (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "") And Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString()) < Convert.ToDouble(txtTotalVenta.Text) And Not (DataGridVenta.Rows(i).Cells("aplica").Value.ToString() = "") Then
                        id = DataGridVenta.Rows(i).Cells("id_promocion").Value
                        aplica = DataGridVenta.Rows(i).Cells("aplica").Value
                        'Del arreglo con ids de los articulos que fueron eliminados del datagrid, quitamos las comillas. Asi obtenemos solo el numero
                        arregloIds = Replace(arregloIds, "'", "")
                        'Creamos el arreglo para removerlo del datagrid
                        arrIDs = arregloIds.Split(",")
                        'Creamos el arreglo con el aplica que contiene la promocion
                        arregloAplica = aplica.Split(",")
                        'recorremos el arreglo aplica de la promocion y verificamos si el id eliminado es el mismo que el del aplica
                        flag = False
                        For Each valor In arregloAplica
                            For Each IDQuitar In arrIDs
                                If valor = IDQuitar Then
                                    flag = True
                                End If
                            Next
                        Next
                        'Validamos si el flag es false entonces quiere decir que un producto que no aplica a la promocion fue removido del datagrid
                        If flag = False Then
                            'Validamos que el producto que va a quitar del datagrid este incluido en la promocion
                            For j As Integer = (DataGridVenta.Rows.Count() - 1) To 0 Step -1
                                If DataGridVenta.Rows(j).Cells("promo").Value = 1 And Not (DataGridVenta.Rows(j).Cells("id_promocion").Value.ToString() = "") Then
                                    If DataGridVenta.Rows(j).Cells("id_promocion").Value = id Then
                                        'decrementamos el monto total
                                        txtTotalVenta.Text = Format(CDec(txtTotalVenta.Text - DataGridVenta.Rows(j).Cells(4).Value), "##,##0.00")
                                        'removemos el renglon en el datagrid
                                        DataGridVenta.Rows.RemoveAt(j)
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Errors are only logged. Rows already removed before the error stay removed, and the
            ' total stays reduced.
            cnx.Log(ex.Message, Me.Name, "EliminaPromoVenta()")
        End Try
    End Sub
#End Region
#Region "Eventos"
    Private Sub btnInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicio.Click
        ' The final panel is closed first, through btnVolver_Click, before the family buttons are
        ' rebuilt.
        If PanelVentaFinal.Visible Then
            btnVolver_Click(sender, e)
        End If
        CrearBotonesFamilia()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        btnVolver_Click(sender, e)
    End Sub
#Region "Funciones DataGrid"
    Private Sub DataGridVenta_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridVenta.CurrentCellDirtyStateChanged
        Try
            ' Committing at once makes a cell change count without leaving the cell.
            If DataGridVenta.IsCurrentCellDirty Then
                DataGridVenta.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        End Try
    End Sub
#End Region
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim ok As String = ""
        Dim nombre_sucursal As String
        Dim id_sucursal As Integer = 0
        nombre_sucursal = ""
        Try
            If DataGridVenta.RowCount > 0 Then
                funciones.RecorrerControles(Me.PanelVentaFinal, True)
                ' validar is reset here so the next save attempt starts unblocked.
                If validar = True Then
                    validar = False
                    Exit Sub
                End If
                ' The reason is trimmed before counting, so padding with spaces does not reach the
                ' 50-character minimum.
                If Trim(txtMotivo.Text).Length < 50 Then
                    txtMotivo.Focus()
                    ShowMsg("INGRESE POR LO MENOS 50 CARACTERES " & vbCrLf & "AL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                    Exit Sub
                End If
                If cmbSucursales.SelectedIndex < 0 Then
                    cmbSucursales.Focus()
                    ShowMsg("SELECCIONE LA SUCURSAL DONDE " & vbCrLf & "SE ENTREGARÁ LA CORTESÍA, POR FAVOR", ShowMsgImage.Alert)
                    Exit Sub
                End If
                ' Both supervisor IDs are cleared before the dialog opens. An authorization left
                ' over from an earlier cortesía therefore cannot let this one through. The dialog
                ' has to set at least one of them again.
                IDUsuarioSupervisor = 0
                IDUsuarioSupervisorSuc = 0

                'INICIA funcion para pedir autorizacion del supervisor
                FormAutorizaciones.opcion = "SUPERVISOR"
                FormAutorizaciones.ShowDialog()

                ' Without a supervisor ID from the dialog nothing is charged, sent or logged.
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                    Exit Sub
                End If

                'VALIDA SI EL TIPO DE CORTESÍA ES REMOTA O NO
                If IDSucursal = cmbSucursales.SelectedValue Then

                    ventas.consumo = 1
                    ventas.observacionVenta = Trim(txtObservacion.Text)
                    ' id_sucursal is still 0 here. The total is passed as both amount arguments.
                    ventas.CobrarVenta(id_sucursal, Nothing, Nothing, Nothing, Nothing, Nothing, Me.txtCliente.Text, Me.txtTotalVenta.Text, Me.txtTotalVenta.Text, 0, 0, 0, CInt(lbTipoVenta.Text), codigoCortesia, DataGridVenta, "FormVenta", 0, True, False, "", "", "", "", "", 0, False, 0, 0, 0, False, 0D)

                    ' actualiza el folio de confirmación' autorización y le asigna el numero de pos_pendiente
                    ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Nothing, Nothing, Nothing, Trim(Nothing), IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                    'grabamos la autorizacion
                    cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivo.Text), IDUsuario, IDUsuarioSuc)

                    Limpiar()
                ElseIf Not IDSucursal = cmbSucursales.SelectedValue Then

                    ' Answering No returns to the branch list without sending anything.
                    If ShowMsg("LA CORTESÍA SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text, "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        cmbSucursales.Focus()
                        Exit Sub
                    End If

                    'Si es remoto enviamos el consumo a pos_pendientes para que se realice en linea
                    With ventas
                        ' The destination branch goes as CInt(cmbSucursales.SelectedValue), which
                        ' is why a selection is required above.
                        .VentasPendientes(id_sucursal, "", "", "", lbIDCliente.Text, lbIDClienteSuc.Text, txtCliente.Text, txtTotalVenta.Text, 0, 0, 0, 0, CInt(lbTipoVenta.Text), Nothing, DataGridVenta, Me.Name, "", CInt(cmbSucursales.SelectedValue), 0, "", 0)
                    End With

                    ' For a remote cortesía the log text names the destination branch, the user
                    ' and the reason. The local case logs only the reason.
                    cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", "CORTESÍA ENVIADA A " & Trim(cmbSucursales.Text) & ", AUTORIZADA POR: " & nombre_usuario & ", CON EL SIGUIENTE MOTIVO: " & Trim(txtMotivo.Text), IDUsuario, IDUsuarioSuc)
                End If
            Else
                ShowMsg("NO SE HAN AGREGADO ARTÍCULOS A LA VENTA", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPendiente_Click()")
            ShowMsg("OCURRIÓ UN ERROR AL GUARDAR LA CORTESÍA" & vbCrLf & ex.Message, ShowMsgImage.Alert)
        End Try
    End Sub
    Private Sub cmbSucursales_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSucursales.KeyPress
        funciones.TAB(e)
    End Sub
    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        FormAltaClientes.formularioRetorna = Me.Name
        FormAltaClientes.TarjetaPuntos = ""
        FormAltaClientes.ShowDialog()
    End Sub
    Private Sub DataGridVenta_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridVenta.CellClick
        Dim validacion As Boolean = False
        Dim total_cantidad_promo As Decimal = 0
        Dim prom As Decimal
        Dim esPromo As Integer = 0
        Dim id_promo As Integer
        Try
            ' RowIndex -1 is the header row.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            ' These are reset on every click, so a stale swap or parent never carries over to the
            ' next row.
            id_producto_cambio = 0
            id_padre = 0
            ' An empty column 0 marks an article row; a filled one marks a promotion row holding
            ' its quantity.
            If DataGridVenta.Rows(e.RowIndex).Cells(0).Value.ToString() = "" Then
                If Not (DataGridVenta.Rows(e.RowIndex).Cells(1).Value.ToString() = "") Then
                    'OBTENER CANTIDAD DE PROMOCION
                    prom = DataGridVenta.Rows(e.RowIndex).Cells(1).Value
                    If prom > 0 Then
                        id_promo = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                        id_padre = DataGridVenta.Rows(e.RowIndex).Cells(7).Value
                        IDPromo = DataGridVenta.Rows(e.RowIndex).Cells(12).Value.ToString()
                        'Validamos si es un producto cambiado
                        If Not (DataGridVenta.Rows(e.RowIndex).Cells(8).Value.ToString() = "") Then
                            id_promo = DataGridVenta.Rows(e.RowIndex).Cells(8).Value
                            id_producto_cambio = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                            validacion = True
                        Else
                            id_producto_cambio = id_promo
                        End If
                        'Validamos si el articulo seleccionado es promocion.
                        If DataGridVenta.Rows(e.RowIndex).Cells(11).Value = 1 Then
                            promocion = True
                        Else
                            promocion = False
                        End If
                        CrearBotonesArticulos(id_promo, id_padre, promocion, validacion)
                    Else
                        MostrarBotonesFamilia(0)
                    End If
                Else
                    MostrarBotonesFamilia(0)
                End If
            Else
                cantidadPromo = DataGridVenta.Rows(e.RowIndex).Cells(0).Value
                id_promo = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                esPromo = DataGridVenta.Rows(e.RowIndex).Cells(11).Value
                ' A row flagged as promotion in column 11 opens no choices.
                If esPromo = 1 Then
                    Exit Sub
                End If
                'Obtenemos la cantidad de articulos con id_partir correspondiente a la promocion que seleccione el usuario 
                For i As Integer = 0 To DataGridVenta.RowCount() - 1 Step 1
                    If id_promo = DataGridVenta.Rows(i).Cells(7).Value And DataGridVenta.Rows(i).Cells(11).Value = 1 Then
                        total_cantidad_promo = total_cantidad_promo + DataGridVenta.Rows(i).Cells(0).Value
                    End If
                Next
                'Validamos que el total de la cantidad de los articulos con id_partir sea menor a al cantidad de la promocion
                If cantidadPromo > total_cantidad_promo Then
                    CrearBotonesPromocion(DataGridVenta.Rows(e.RowIndex).Cells(2).Value)
                Else
                    MostrarBotonesFamilia(0)
                    id_producto_cambio = 0
                    id_padre = 0
                    Exit Sub
                End If
                ' id_padre is set only when promotion buttons were actually created.
                If Not panelArticulos.Controls.Count() <= 0 Then
                    id_padre = DataGridVenta.Rows(e.RowIndex).Cells(7).Value
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_DobleClick")
        End Try
    End Sub
    Private Sub txtObservacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        funciones.SinComillas(txtObservacion.Text, e)
    End Sub
    Private Sub txtTotalVentaR_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub
    Private Sub txtPara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub
    Private Sub txtAutoriza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub
    Private Sub btnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        PanelVentaFinal.Visible = True
        txtCliente.Focus()
    End Sub
#End Region
End Class
