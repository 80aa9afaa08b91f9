Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When this is not empty, the Delete key in the grid clears it instead of removing a row.
    ''' </summary>
    Dim Digito As String

    Public Sub crearVentasPendientes()
        Try

            ' The timer is stopped while the buttons and the update run, so the next tick's
            ' interval counts from the end of this pass.
            TimerCreaPendientes.Stop()

            With ventas
                .formulario = Me.Name
                .CrearBotonesVentasPendientes(Me.panelMuestraVentasPendientes, Me.Name, Me.DataGridVenta)
            End With

            ' Only rows this branch sent on fecha with STATUS=1 that are still unreceived are
            ' marked. Rows already received keep their first ACTUALIZACION, so repeated ticks do
            ' not touch them again.
            cnx.manipuladorDatos(" UPDATE VENTATMP SET RECIBIDO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "', " & _
                                     " ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "' " & _
                                     " WHERE ID_SUCURSALENVIA='" & IDSucursal & "' AND  DATE(FECHAALTA)='" & funciones.ConvertirFechaaMysql(fecha) & "' AND STATUS=1 AND RECIBIDO=0;", False)


            ' This is reached only when both steps succeed. On an exception the Catch logs
            ' and starts the timer again.
            TimerCreaPendientes.Start()


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "crearVentasPendientes()")
            TimerCreaPendientes.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Detectar la tecla SUPR en el Datagrid.
    ''' Si se encuentra un artículo seleccionado se elimina de la lista.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridVenta_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridVenta.KeyUp
        ' A sale with both labels filled is read-only. The same check guards quantity changes and
        ' returning from checkout.
        If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
            ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA.", ShowMsgImage.Critical)
            Exit Sub
        End If

        'Detectar si se presiono la tecla SUPR.
        If e.KeyCode = Keys.Delete Then

            e.Handled = True
            'Borrar el detalle de la venta siempre y cuando no se este mostrando la pantalla de cobrar.
            If PanelVentaFinal.Visible = False Then

                ' A pending Digito takes priority. Delete clears it instead of removing a row.
                If Digito = "" Then
                    If DataGridVenta.RowCount > 0 Then

                        ' Only rows with a value in column 0 can be deleted from the keyboard.
                        If DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString <> "" Then
                            If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE PRODUCTO?", "",
                                                   ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                                ' Promotion rows pass id_promocion and column 7 so the related
                                ' promotion rows go with them. Other rows pass empty strings.
                                If DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value = 1 Then 'promocion->1

                                    EliminaProductoLista(
                                         DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value,
                                     DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value,
                                     DataGridVenta.Item(12, DataGridVenta.CurrentRow.Index).Value,
                                    DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value)

                                Else
                                    EliminaProductoLista(
                                        DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value,
                                    DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value, "", "")

                                End If

                                'calcular el monto de la venta.
                                CalcularTotalVenta()
                                '
                                MostrarBotonesFamilia(0)
                            End If
                        End If
                    End If

                Else
                    Digito = ""
                End If

            End If
        End If
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As EventArgs) Handles btnVolver.Click
        If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
            ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical)
            Exit Sub
        End If
        If fnValidaSucursalPlataforma() = False Then
            Exit Sub
        End If
        ' The grid is re-enabled and focused before the checkout panel is hidden, so keyboard
        ' input goes back to the order.
        DataGridVenta.Enabled = True
        DataGridVenta.Focus()
        PanelVentaFinal.Visible = False
        panelArticulosGral.BringToFront()
    End Sub

    Private Sub AumentaDisminuyeCantidad(cantidad As Integer, Optional suma As Boolean = True)
        'variables articulos en promocion
        'Definiciones de nombres de variables para el control de articulos y promociones:
        '--padre--> padre de relacion
        '--hijo---> hijo de relacion
        Try
            Dim cant_padre As Integer

            Dim cant_extra As Integer
            Dim cant_padre_extra As Integer
            Dim existeProductoEnLista As Boolean = False
            Dim promo As Integer
            Dim cant As Integer
            Dim ID_ARTICULO As Integer
            Dim idDepende As Integer
            Dim tipoCompuesto As String
            Dim idCambio As Integer
            Dim articulo As String
            Dim idPromocionArticulo As String
            Dim cant_padre_real As Decimal
            Dim cant_padre_real_tmp As Decimal
            Dim pos_padre_real As Integer
            Dim APLICA As String
            Dim CANTIDADXTICKET As Integer
            Dim APLICAS As String()

            If DataGridVenta.CurrentRow.Index = -1 Then
                Return
            End If
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical)
                Exit Sub
            End If


            'Validar el detalle de Promocion para el buscador Regresar Posiciones del GridVenta
            ID_ARTICULO = DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value
            idDepende = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value
            promo = DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value
            idPromocionArticulo = DataGridVenta.Item(12, DataGridVenta.CurrentRow.Index).Value.ToString()
            tipoCompuesto = DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value.ToString()
            articulo = DataGridVenta.Item(3, DataGridVenta.CurrentRow.Index).Value.ToString()

            ' The index is saved because deleting rows above can shift or remove the current row.
            ' Selection is restored from it at the end.
            Dim filaSeleccionada As Integer = DataGridVenta.CurrentRow.Index

            ' Only the increase path for a promotion row stops at the Exit Sub below. With suma
            ' False a promotion row falls through to the general decrease logic further down.
            If promo = 1 Then

                cant_padre_real = 0
                cant_padre_real_tmp = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value

                'Si el articulo Relacionado a la Promocion tiene los campos "articulo" y "ID_ARTICULO" vacios, es el de la relacion Principal
                If suma = True Then

                    'Recorremos la lista de promociones obteniendo la CANTIDAD_PADRE_REAL
                    For index = 0 To DataGridVenta.RowCount - 1
                        ' This takes the first non-empty, non-promotion row whose column 2 equals
                        ' idDepende. The GoTo leaves the loop at that first match.
                        If (Trim(DataGridVenta.Item(0, index).Value.ToString()) <> "") And (DataGridVenta.Item(2, index).Value = idDepende) And DataGridVenta.Item(11, index).Value = 0 Then
                            cant_padre_real = DataGridVenta.Item(0, index).Value
                            GoTo fin_padre_real
                        End If
                    Next
fin_padre_real:
                    ' Only the row whose article equals its own idDepende is treated as the main
                    ' relation row. Every other promotion row takes the Else branch.
                    If ID_ARTICULO = idDepende Then
                        If buscarPromocion(idPromocionArticulo) = True Then


                            CANTIDADXTICKET = 0


                            If DataGridVenta.Item("APLICA", DataGridVenta.CurrentRow.Index).Value.ToString() = "" Then
                                APLICA = ""
                            Else
                                APLICA = DataGridVenta.Item("APLICA", DataGridVenta.CurrentRow.Index).Value()
                            End If
                            APLICAS = APLICA.Split(",")

                            ''------validamos si es cantidad x ticket
                            If DataGridVenta.Item("CANTIDADXTICKET", DataGridVenta.CurrentRow.Index).Value.ToString() <> "" Then
                                'cantidad total de padre permitido
                                CANTIDADXTICKET = DataGridVenta.Item("CANTIDADXTICKET", DataGridVenta.CurrentRow.Index).Value
                            End If


                            'calculamos cuanto de padre extra esta en la venta
                            For Each filas As DataGridViewRow In DataGridVenta.Rows
                                ' This sums CANTIDAD over "padre" rows whose ID_ARTICULO is
                                ' one of the ids in APLICA. With APLICA empty no row is counted, so the
                                ' total stays 0 and the Else branch decides.
                                If filas.Cells("COMPUESTO").Value = "padre" And APLICAS.Contains(CStr(filas.Cells("ID_ARTICULO").Value)) Then
                                    cant_padre_extra += filas.Cells("CANTIDAD").Value
                                End If
                            Next


                            ' A promotion row can only grow while its CANTIDAD is below the total
                            ' of the eligible padre rows. For example, padres total 3, CANTIDAD 2,
                            ' cantidadProducto 1 and cantidad 1 give 3, and the next press is
                            ' refused.
                            If DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value < cant_padre_extra Then

                                ' A CANTIDADXTICKET of 0 (empty cell) means no per-ticket cap, so
                                ' the step is added without a check.
                                If CANTIDADXTICKET = 0 Then
                                    DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value)
                                Else
                                    ' The cap is tested against the quantity after the step. With
                                    ' a limit of 4, CANTIDAD 3, cantidadProducto 2 and cantidad 1,
                                    ' the result would be 5, so nothing changes and the message is
                                    ' shown.
                                    If DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value + (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value) <= CANTIDADXTICKET Then
                                        DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value)
                                    Else
                                        ShowMessage.ShowMsg("SE LLEGO AL LIMITE DE " & articulo & " PERMITIDOS", ShowMsgImage.Info)
                                    End If

                                End If
                            Else

                                ' When APLICA is set, the padre total has been reached. When it is
                                ' empty, no padre cap applies and only CANTIDADXTICKET can limit
                                ' the row.
                                If APLICA <> "" Then
                                    ShowMessage.ShowMsg("SE LLEGO AL LIMITE DE " & articulo & " PERMITIDOS", ShowMsgImage.Info)
                                Else
                                    If CANTIDADXTICKET = 0 Then
                                        'sumamos o restamos una cantidad del padre REAL
                                        DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value)
                                    Else
                                        If DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value + (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value) <= CANTIDADXTICKET Then
                                            'sumamos o restamos una cantidad del padre REAL
                                            DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value)
                                        Else
                                            ShowMessage.ShowMsg("SE LLEGO AL LIMITE DE " & articulo & " PERMITIDOS", ShowMsgImage.Info)
                                        End If
                                    End If
                                End If


                            End If

                        End If
                    Else
                        ' A related promotion row may only rise while the matching non-promotion
                        ' row found above has a larger quantity. If no such row was found,
                        ' cant_padre_real stays 0 and the row never grows. The step here is
                        ' cantidad alone, with no multiplier.
                        If cant_padre_real > cant_padre_real_tmp Then
                            DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += cantidad
                        End If
                    End If
                    'calculamos la cantidad * precio del articulo
                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value


                    CalcularTotalVenta()

                    ' This returns before the coloring, search and reselection at the end of the
                    ' method, so those steps run only for the general path.
                    Exit Sub
                End If
            End If

            'si hay mas de un articulo en la fila
            If Not (DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString = "") Then
                If suma = True Then

                    'Aumenta una cantidad sobre el DataGridVenta
                    DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value)
                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                    'variable para el control de indice del recorrido
                    Dim i As Integer

                    'recorrer lista de venta, buscando hijos de promocion
                    For Each filas As DataGridViewRow In DataGridVenta.Rows

                        'Buscamos los relacionados (hijos) de este padre que esta siendo modificado
                        '-----Hijo.Campo:           Padre.Campo:
                        If ((filas.Cells("cantidad_extra").Value.ToString <> "" And filas.Cells("compuesto").Value.ToString = "hijo" And filas.Cells("id_depende").Value.ToString = idDepende) And (filas.Cells("promo").Value = promo) And (filas.Cells("id_promocion").Value.ToString = idPromocionArticulo)) Then
                            ' Each matching hijo moves by its own column 9 multiplier. For
                            ' example, cantidad 1 with a child multiplier of 2 raises that child's
                            ' column 1 by 2.
                            DataGridVenta.Item(1, filas.Index).Value += (cantidad * DataGridVenta.Item(9, filas.Index).Value)
                        End If

                    Next


                Else
                    ' At a quantity of 1 or less, or when cantidad is 0, a decrease turns into a
                    ' delete prompt instead of going to zero or below.
                    If DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value <= 1 Or cantidad = 0 Then
                        If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTÍCULO?", "",
                                                                        ShowMsgButtons.YesNo,
                                                                        ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                            'if the product is parent of a promo the promocion is destroyed
                            If promo = 1 Then
                                ' A promotion row passes idDepende so EliminaProductoLista can
                                ' remove the whole promotion. Other rows pass an empty string.
                                EliminaProductoLista(ID_ARTICULO, promo, idPromocionArticulo, idDepende)
                            Else
                                ' Before a non-promotion row is deleted, any promotion padre that
                                ' lists it in APLICA must be confirmed for removal. Answering No
                                ' leaves the grid unchanged.
                                If eliminarArtPromocionRelacionadoACompuestoPadre() = True Then
                                    EliminaProductoLista(ID_ARTICULO, promo, idPromocionArticulo, "")
                                Else
                                    Exit Sub
                                End If
                            End If
                            'calcularel monto de la venta
                            CalcularTotalVenta()
                            '
                            MostrarBotonesFamilia(0)

                        End If

                    Else

                        ' The same confirmation guards a plain decrease. If it is refused, no
                        ' quantity changes.
                        If eliminarArtPromocionRelacionadoACompuestoPadre() = True Then
                            'resta una cantidad sobre el DataGridVenta. 
                            DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value -= (cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value)
                            DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                            'variable para el control de indice del recorrido
                            Dim i As Integer

                            'recorrer lista de venta, buscando hijos de promocion
                            For Each filas As DataGridViewRow In DataGridVenta.Rows
                                'Buscamos los relacionados (hijos) de este padre que esta siendo modificado
                                '-----Hijo.Campo:           Padre.Campo:
                                If ((filas.Cells("cantidad_extra").Value.ToString <> "" And filas.Cells("compuesto").Value.ToString = "hijo" And filas.Cells("id_depende").Value.ToString = idDepende) And (filas.Cells("promo").Value = promo) And (filas.Cells("id_promocion").Value.ToString = idPromocionArticulo)) Then
                                    DataGridVenta.Item(1, filas.Index).Value -= (cantidad * DataGridVenta.Item(9, filas.Index).Value)
                                    If DataGridVenta.Item(1, filas.Index).Value < 0 Then
                                        If existeProductoEnLista = False Then
                                            ' When a child would drop below 0, the decrease is
                                            ' moved to another row found by
                                            ' regresarPosicionBusqueda. An index of 0 counts as no
                                            ' match. existeProductoEnLista limits this transfer to
                                            ' one per call.
                                            i = funciones.regresarPosicionBusqueda(filas.Cells("id_articulo").Value.ToString, "id_cambio", "id_depende", idDepende, Nothing, DataGridVenta, promo)
                                            If i <> 0 Then
                                                DataGridVenta.Item(1, filas.Index).Value += cantidad * DataGridVenta.Item(9, filas.Index).Value
                                                DataGridVenta.Item(1, i).Value -= cantidad * DataGridVenta.Item(9, i).Value
                                                existeProductoEnLista = True
                                            End If

                                        End If
                                    End If
                                End If
                            Next
                        Else
                            Exit Sub
                        End If

                        ' This keeps a promotion row from exceeding its parent. If the parent
                        ' drops from 3 to 2 while the promotion row with column 7 equal to
                        ' idDepende still holds 3, that row is lowered by cantidad and its amount
                        ' is recomputed.
                        cant_padre_real_tmp = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                        cant_padre_real = 0
                        'aumentar o disminuir pudiendo tener articulos hijos
                        For index = 0 To DataGridVenta.RowCount - 1
                            'muevite en la fila del grid
                            If (Trim(DataGridVenta.Item(0, index).Value.ToString()) <> "") And (DataGridVenta.Item(7, index).Value = idDepende) And (DataGridVenta.Item(11, index).Value = 1) Then
                                'si es padre
                                cant_padre_real = DataGridVenta.Item(0, index).Value
                                pos_padre_real = index
                                GoTo fin_padre_real2
                            End If
                        Next
fin_padre_real2:
                        'validar que no puedas disminuir cuando la cantidad del hijo
                        'no puede ser menor a la del padre
                        If cant_padre_real_tmp < cant_padre_real Then
                            DataGridVenta.Item(0, pos_padre_real).Value -= cantidad
                            DataGridVenta.Item(4, pos_padre_real).Value = DataGridVenta.Item(0, pos_padre_real).Value * DataGridVenta.Item(5, pos_padre_real).Value
                        End If

                    End If
                End If
            Else
            End If

            'calculamos el monto de la venta si cambia la cantidad
            CalcularTotalVenta()

            ventas.colorearGrid("cantidad", DataGridVenta)

            funciones.BuscarTextoGridVenta(articulo, "articulo", "id_depende", idDepende, DataGridVenta, promocion)

            ' The saved row is reselected when it still exists. Otherwise selection falls back to
            ' the first row, and nothing is selected when the grid is empty.
            If DataGridVenta.Rows.Count > 0 And DataGridVenta.RowCount - 1 >= filaSeleccionada Then
                DataGridVenta.CurrentCell = DataGridVenta.Item(1, filaSeleccionada)
            Else
                If DataGridVenta.Rows.Count > 0 Then
                    DataGridVenta.CurrentCell = DataGridVenta.Item(1, 0)
                End If
            End If

        Catch ex As Exception
            ' Only logged. Any quantities changed before the error stay in the grid.
            cnx.Log(ex.Message, Me.Name, "AumentaDisminuyeCantidad")
        End Try

    End Sub


    Private Function eliminarArtPromocionRelacionadoACompuestoPadre()
        'cuando se desee disminuir una cantidad del articulo padre de promocion
        'Y el articulo principal relacionado a promocion que se eliminare
        Dim continuar As Boolean = False
        Dim encontroEnListaArtCampoAplica As Boolean = False

        Dim aplicaFila As String
        Dim APLICAS As String()
        Dim porEliminar As New List(Of Object())
        ' The loop does not stop at a match. Each matching padre row gets its own prompt; a No
        ' returns False before anything is deleted.
        For Each fila As DataGridViewRow In DataGridVenta.Rows
            ''si encontro un padre aplicado a la promocion
            If fila.Cells("COMPUESTO").Value = "padre" And fila.Cells("promo").Value = "1" And Not fila.Cells("id_promocion").Value.ToString() = "" Then
                ''Si tiene aplica la relacion
                If Not fila.Cells("APLICA").Value.ToString() = "" Then
                    aplicaFila = fila.Cells("APLICA").Value
                    APLICAS = aplicaFila.Split(",")

                    'buscando el articulo dentro del campo Aplica.
                    If APLICAS.Contains(CStr(DataGridVenta.Item("ID_ARTICULO", DataGridVenta.CurrentRow.Index).Value)) Then
                        encontroEnListaArtCampoAplica = True
                        ''Se le pregunta si desea eliminarlo puesto no puede existir
                        If ShowMessage.ShowMsg("SE ELIMINARA EL " & fila.Cells("ARTICULO").Value & " DE LA LISTA " & vbCrLf & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            'se elimina de la lista
                            'si contesto que si la primer coincidencia de APLICAS,no buscara en las sig filas
                            porEliminar.Add(New Object() {fila.Cells("ID_ARTICULO").Value, fila.Cells("promo").Value, fila.Cells("id_promocion").Value, fila.Cells("ID_DEPENDE").Value})
                            continuar = True
                        Else
                            continuar = False
                            Return False
                        End If

                    End If
                End If
            End If

        Next

        For Each datosFila As Object() In porEliminar
            EliminaProductoLista(datosFila(0), datosFila(1), datosFila(2), datosFila(3))
        Next

        ' The result is False only when a matching padre was found and a prompt was
        ' answered No. With no match, the caller may continue.
        If encontroEnListaArtCampoAplica = True And continuar = True Then
            Return True
        ElseIf encontroEnListaArtCampoAplica = True And continuar = False Then
            Return False
        ElseIf encontroEnListaArtCampoAplica = False And continuar = False Then
            Return True
        Else
            'cuando encontroEnListaArtCampoAplica = False And continuar = True:
            Return True
        End If

    End Function


End Class
