' Changes the quantity of the selected line in the sale grid, raising or lowering it by the given
' step, and keeps the rows tied to that line consistent. Lines with price type 1 get extra checks.
' Extra-ingredient counts are capped by their parent promotion row, and quantities are capped by
' CANTIDADXTICKET and by the APLICA article list. Lowering a line can end in a confirmed delete
' handed to EliminaProductoLista. A parent's child rows are scaled or removed along with it.
' Afterwards the totals, grid colouring, card helpers and selection are refreshed, and any
' exception is logged instead of raised.
Imports System.Data.SqlClient
Imports WindowsApplication1.ShowMessage
Imports Gma.QrCodeNet.Encoding
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cantidad is the step; suma True raises and False lowers. The work happens in two passes over
    ''' the current row. The first pass runs only for price type 1 and adjusts the extra counters of
    ''' promotion children. The second adjusts Cantidad and the price in column 4 for every type.
    ''' Both passes re-read DataGridVenta.CurrentRow.Index each time, so anything that moves the
    ''' current row in between changes which row later steps touch.
    ''' </summary>
    Private Sub AumentaDisminuyeCantidad(cantidad As Integer, Optional suma As Boolean = True)
        Try

            ' Makes the negative-quantity redirect in the decrease loop happen at most once per
            ' call, even when several child rows fall below zero.
            Dim seEncontroPromocion As Boolean = False

            ' A sale that shows both a sale id and a branch sale id cannot be edited here.
            If Me.DataGridVenta.CurrentRow.Index = -1 Then
                Exit Sub
            ElseIf Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical)
                Exit Sub
            End If
            ' Posicion is set only by the search for the type-1 row of the same article near the
            ' end, and stays 0 when no such row exists.
            Dim Posicion, idArticuloTemp, PromoTemp, tipo_precio_temp As Integer
            Dim id_promocion_temp, id_cambio_temp As String

            ' Columns are read by position: 2 is the promotion/parent id, 7 the article id, 11 the
            ' price type (compared with each row's promo cell below), 12 the promotion id and 3
            ' the description used in messages and the final search.
            PromoTemp = DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value
            idArticuloTemp = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value
            tipo_precio_temp = DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value
            id_promocion_temp = DataGridVenta.Item(12, DataGridVenta.CurrentRow.Index).Value.ToString
            id_cambio_temp = DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value.ToString
            Dim SolicitudArticulo As String = DataGridVenta.Item(3, DataGridVenta.CurrentRow.Index).Value.ToString
            ' The index is saved so the selection can be restored at the end, because deletions
            ' and removals can shift rows.
            Dim myCellIndex As Integer = DataGridVenta.CurrentRow.Index
            ' CAMBIA LA CANTIDAD DE PRODUCTOS COMO EXTRA E INGREDIENTES 
            If tipo_precio_temp = 1 Then


                Dim ContArt As Decimal = 0
                Dim ContArtHijo As Decimal = 0
                ' ContArtHijo is the counter used by the limit checks: cantidad_extra for a
                ' special child line (especial "1", compuesto "hijo"), and Cantidad for any other
                ' row.
                If DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" _
                    And DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value = "hijo" Then

                    ContArtHijo = DataGridVenta.Item("cantidad_extra", DataGridVenta.CurrentRow.Index).Value
                Else
                    ContArtHijo = DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value
                End If
                If suma = True Then
                    ' ContArt is column 0 of the first non-blank row whose column 2 equals this
                    ' article id and whose price type is 0. If there is none it stays 0, so the
                    ' plain increment below cannot happen.
                    For i As Integer = 0 To DataGridVenta.RowCount - 1
                        If Not Trim(DataGridVenta.Item(0, i).Value.ToString()) = "" And DataGridVenta.Item(2, i).Value = idArticuloTemp _
                        And DataGridVenta.Item(11, i).Value = 0 Then
                            ContArt = DataGridVenta.Item(0, i).Value
                            Exit For
                        End If
                    Next


                    ' The seed article of a non-special promotion gets no change in this pass; its
                    ' quantity is handled only by the second pass.
                    If idArticuloTemp = PromoTemp And DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString <> "1" Then
                        ' si es el articulo semilla 
                    Else
                        ' A non-special child grows by the step only while the matching type-0 row
                        ' has more units than it does. For example, ContArt 3 and ContArtHijo 2
                        ' lets it rise to 3 but not past.
                        If ContArt > ContArtHijo Then

                            DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += cantidad
                        ElseIf DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" And DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value = "hijo" Then

                            ' sumCantExtra adds this line's extras to the cantidad_extra of the
                            ' other children in the sale table that depend on the same article. It
                            ' excludes the article itself and the promotion id, and skips rows
                            ' whose value is "0" or blank.
                            Dim sumCantExtra As Decimal = ContArtHijo
                            Dim r() As DataRow = ventas.VentaTable.Select("id_depende = '" & idArticuloTemp & "' AND id_articulo <> '" & idArticuloTemp & "' AND id_articulo <> '" & PromoTemp & "' AND cantidad_extra <> '0'")
                            If r.Length > 0 Then
                                For x As Integer = 0 To r.Length - 1
                                    If Not r(x).Item("cantidad_extra").ToString = "" Then
                                        sumCantExtra = sumCantExtra + r(x).Item("cantidad_extra")
                                    End If
                                Next
                            End If
                            Dim cantidadComprada As Decimal = 0
                            Dim cantidad_por_promcion As Decimal = 0
                            ' The limit comes from the row where id_depende equals id_articulo for
                            ' this article: its cantidad times cantidadespecial. With no such row
                            ' both stay 0, the limit is 0, and any non-negative sum already
                            ' reaches it.
                            Dim promoMas As DataRow() = ventas.VentaTable.Select("id_depende = '" & idArticuloTemp & "' AND id_articulo = '" & idArticuloTemp & "'")

                            If promoMas.Length > 0 Then
                                cantidadComprada = promoMas(0).Item("cantidad")
                                cantidad_por_promcion = promoMas(0).Item("cantidadespecial")
                            End If

                            ' Example: a promotion row with cantidad 2 and cantidadespecial 3
                            ' gives a limit of 6. Extras at 4 allow the step, while extras at 6
                            ' show the limit message and change nothing.
                            If sumCantExtra >= (cantidadComprada * cantidad_por_promcion) Then
                                ShowMsg("YA SE LLEGÓ AL LÍMITE DE PRODUCTOS DE LA PROMOCIÓN", ShowMsgImage.Alert, "ASADERO EJEMPLO")
                            Else

                                DataGridVenta.Item("cantidad_extra", DataGridVenta.CurrentRow.Index).Value += cantidad

                                ' Each detail row of this child (same id_depende, promo and
                                ' id_promocion, with id_depende_extra equal to the promotion id)
                                ' grows by its own cantidadproducto times the step. A detail worth
                                ' 2 per unit gains 2 for a step of 1.
                                For i As Integer = DataGridVenta.Rows.Count() - 1 To 0 Step -1
                                    If ((DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value.ToString <> "" And
                                         DataGridVenta.Rows(i).Cells("compuesto").Value.ToString = "hijo" And
                                         DataGridVenta.Rows(i).Cells("id_depende").Value.ToString = idArticuloTemp) _
                                           And DataGridVenta.Rows(i).Cells("promo").Value = tipo_precio_temp) _
                                           And DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString = id_promocion_temp _
                                           And DataGridVenta.Rows(i).Cells("id_depende_extra").Value.ToString = PromoTemp.ToString Then

                                        DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value += DataGridVenta.Rows(i).Cells("cantidadproducto").Value * cantidad
                                    End If
                                Next
                            End If
                        End If
                    End If
                    ' Special children are priced at 0 here, and non-special rows get column 0
                    ' times the unit price in column 5. Special rows that are not children keep
                    ' their column 4 in this pass.
                    If DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" And DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value = "hijo" Then
                        DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = 0

                    ElseIf Not DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = ("1") Then
                        DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                    End If
                Else
                    If DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" And DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value = "hijo" Then
                        ' At one extra or fewer, lowering becomes a delete prompt. A confirmed
                        ' delete returns at once, while a refusal falls through to the second pass
                        ' without changing the extras.
                        If DataGridVenta.Item("cantidad_extra", DataGridVenta.CurrentRow.Index).Value <= 1 Then

                            If ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?",, ShowMsgButtons.YesNo, ) = DialogResult.Yes Then

                                EliminaProductoLista(PromoTemp, tipo_precio_temp, id_promocion_temp, idArticuloTemp, True)

                                CalcularTotalVenta()
                                MostrarBotonesFamilia(0)
                                Exit Sub
                            End If

                        Else

                            ' The extras drop by the step, and each matching detail row that is
                            ' still positive drops by its cantidadproducto times the step.
                            DataGridVenta.Item("cantidad_extra", DataGridVenta.CurrentRow.Index).Value -= cantidad
                            For i As Integer = DataGridVenta.Rows.Count() - 1 To 0 Step -1
                                If ((DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value.ToString <> "" And
                                    DataGridVenta.Rows(i).Cells("compuesto").Value.ToString = "hijo" And
                                     DataGridVenta.Rows(i).Cells("id_depende").Value.ToString = idArticuloTemp) _
                                       And DataGridVenta.Rows(i).Cells("promo").Value = tipo_precio_temp) _
                                       And DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString = id_promocion_temp _
                                       And DataGridVenta.Rows(i).Cells("id_depende_extra").Value.ToString = PromoTemp.ToString Then

                                    If DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value > 0 Then
                                        DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value -= DataGridVenta.Rows(i).Cells("cantidadproducto").Value * cantidad
                                    Else
                                        ' When a detail row is already at zero, the step is taken
                                        ' instead from the first sale-table row that still has
                                        ' cantidad_extra_detalle above zero. That row must have
                                        ' id_cambio equal to the detail's article and the same
                                        ' id_depende and id_promocion.
                                        Dim cantidadAEliminarCompuestosDelIngrediente As DataRow() = ventas.VentaTable.Select("id_cambio = '" & DataGridVenta.Rows(i).Cells("id_articulo").Value & "' AND id_depende = '" & DataGridVenta.Rows(i).Cells("id_depende").Value & "' AND id_promocion = '" & DataGridVenta.Rows(i).Cells("id_promocion").Value & "'")
                                        If cantidadAEliminarCompuestosDelIngrediente.Length > 0 Then
                                            For x As Integer = 0 To cantidadAEliminarCompuestosDelIngrediente.Length - 1
                                                If Not cantidadAEliminarCompuestosDelIngrediente(x).Item("cantidad_extra_detalle").ToString = "" Then
                                                    If cantidadAEliminarCompuestosDelIngrediente(x).Item("cantidad_extra_detalle") > 0 Then
                                                        cantidadAEliminarCompuestosDelIngrediente(x).Item("cantidad_extra_detalle") -= cantidad
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If


                End If
            End If
            ' The second pass runs only when column 0 of the current row has a value, and it
            ' applies to every price type.
            If Not DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString = "" Then
                If suma Then
                    If tipo_precio_temp = 1 Then
                        ' When buscarPromocion returns False, a type-1 line gets no increase in
                        ' this pass.
                        If buscarPromocion(id_promocion_temp) Then
                            Dim cantidadXTicket As Integer = 0
                            Dim aplica As String
                            If DataGridVenta.Item("APLICA", DataGridVenta.CurrentRow.Index).Value.ToString = "" Then
                                aplica = ""
                            Else
                                aplica = DataGridVenta.Item("APLICA", DataGridVenta.CurrentRow.Index).Value
                            End If
                            Dim aplicaLista As String() = aplica.Split(","c)
                            If Not DataGridVenta.Item("CANTIDADXTICKET", DataGridVenta.CurrentRow.Index).Value.ToString = "" Then
                                cantidadXTicket = DataGridVenta.Item("CANTIDADXTICKET", DataGridVenta.CurrentRow.Index).Value
                            End If
                            Dim totalAplica As Integer
                            For Each row As DataGridViewRow In DataGridVenta.Rows
                                ' An article counts when its ID is one of the comma-separated
                                ' entries of APLICA.
                                If row.Cells("COMPUESTO").Value = "padre" And Array.IndexOf(aplicaLista, row.Cells("ID_ARTICULO").Value.ToString()) >= 0 Then
                                    totalAplica += row.Cells("CANTIDAD").Value
                                End If
                            Next
                            ' Below totalAplica, or when APLICA is empty, the per-ticket cap
                            ' decides, and a cap of 0 means no cap. Example: with a cap of 4,
                            ' Cantidad 3, cantidadProducto 1 and a step of 1, the line reaches 4;
                            ' the next step would give 5 and shows the limit message.
                            If DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value < totalAplica Then
                                If cantidadXTicket = 0 Then
                                    DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value
                                ElseIf DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value + cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value <= cantidadXTicket Then
                                    DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value
                                Else
                                    ShowMsg("SE LLEGO AL LIMITE DE " & SolicitudArticulo & " PERMITIDOS", ShowMsgImage.Info)
                                End If
                            Else
                                If Not aplica = "" Then
                                    ShowMsg("SE LLEGO AL LIMITE DE " & SolicitudArticulo & " PERMITIDOS", ShowMsgImage.Info)
                                ElseIf cantidadXTicket = 0 Then
                                    DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value
                                ElseIf DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value + cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value <= cantidadXTicket Then
                                    DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value
                                Else
                                    ShowMsg("SE LLEGO AL LIMITE DE " & SolicitudArticulo & " PERMITIDOS", ShowMsgImage.Info)
                                End If
                            End If
                        Else
                        End If
                    Else
                        ' Lines with other price types grow by the step times cantidadProducto,
                        ' with no cap.
                        DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value += cantidad * DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value
                    End If
                    ' Column 4 is recomputed as column 0 times column 5 on every increase path,
                    ' including special children that the first pass priced at 0.
                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value
                    If Not DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" Then
                        ' For a non-special line, each linked child (hijo, same id_depende, promo
                        ' and id_promocion, non-blank cantidad_extra) grows by the step times its
                        ' own column 9. This keeps the children in proportion to the parent.
                        For Each row As DataGridViewRow In DataGridVenta.Rows
                            If ((Not row.Cells("cantidad_extra").Value.ToString = "" _
                                    And row.Cells("compuesto").Value.ToString = "hijo" _
                                    And row.Cells("id_depende").Value.ToString = idArticuloTemp) _
                                        And row.Cells("promo").Value = tipo_precio_temp) _
                                        And row.Cells("id_promocion").Value.ToString = id_promocion_temp Then
                                DataGridVenta.Item(1, row.Index).Value += cantidad * DataGridVenta.Item(9, row.Index).Value
                            End If
                        Next
                    End If
                Else
                    ' A quantity of 1 or less, or a step of 0, turns the decrease into a delete
                    ' prompt; declining leaves the row as it is.
                    If DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value <= 1 Or cantidad = 0 Then
                        If ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?",, ShowMsgButtons.YesNo, ) = DialogResult.Yes Then
                            If tipo_precio_temp = 1 Then
                                ' The method does not return after a delete, so the card calls and
                                ' the closing refresh still run.
                                EliminaProductoLista(PromoTemp, tipo_precio_temp, id_promocion_temp, idArticuloTemp)

                            Else
                                ' eliminarArtPromocionRelacionadoACompuestoPadre must return True
                                ' before the line is removed; False ends the method with no
                                ' further changes.
                                If eliminarArtPromocionRelacionadoACompuestoPadre() Then
                                    EliminaProductoLista(PromoTemp, tipo_precio_temp, id_promocion_temp)
                                Else
                                    Exit Sub
                                End If


                            End If
                            CalcularTotalVenta()
                            MostrarBotonesFamilia(0)
                        End If
                    Else
                        ' Lowering a special parent needs confirmation and a True from
                        ' eliminarArtPromocionRelacionadoACompuestoPadre. The parent then drops by
                        ' the step times column 9, and each of its hijo or hijoCambio rows with
                        ' extras or detail is removed. A refusal at either point exits.
                        If DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value = "padre" And DataGridVenta.Item("especial", DataGridVenta.CurrentRow.Index).Value.ToString = "1" Then

                            If ShowMsg("AL DISMINUIR LA PROMOCIÓN SE QUITARA EL DETALLE DE LA MISMA ¿DESEA CONTINUAR?",, ShowMsgButtons.YesNo, ) = DialogResult.Yes Then
                                If eliminarArtPromocionRelacionadoACompuestoPadre() Then
                                    DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value -= cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                                    ' Walking backwards keeps RemoveAt from shifting rows that
                                    ' have not yet been checked.
                                    For i As Integer = DataGridVenta.Rows.Count() - 1 To 0 Step -1
                                        If (((Not DataGridVenta.Rows(i).Cells("cantidad_extra").Value.ToString = "" _
                                            Or Not DataGridVenta.Rows(i).Cells("cantidad_extra_detalle").Value.ToString = "") _
                                            And (DataGridVenta.Rows(i).Cells("compuesto").Value.ToString = "hijo" Or DataGridVenta.Rows(i).Cells("compuesto").Value.ToString = "hijoCambio") _
                                               And DataGridVenta.Rows(i).Cells("id_depende").Value.ToString = idArticuloTemp) _
                                                   And DataGridVenta.Rows(i).Cells("promo").Value = tipo_precio_temp) _
                                                   And DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString = id_promocion_temp Then
                                            DataGridVenta.Rows.RemoveAt(i)
                                        End If

                                    Next
                                Else
                                    Exit Sub
                                End If
                            Else
                                Exit Sub
                            End If
                        Else
                            ' Other parents drop by the step times column 9, and each linked child
                            ' drops by the step times its own column 9.
                            If eliminarArtPromocionRelacionadoACompuestoPadre() Then


                                DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value -= cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                                DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                                For Each row As DataGridViewRow In DataGridVenta.Rows

                                    If ((Not row.Cells("cantidad_extra").Value.ToString = "" _
                                                    And row.Cells("compuesto").Value.ToString = "hijo" _
                                                       And row.Cells("id_depende").Value.ToString = idArticuloTemp) _
                                                           And row.Cells("promo").Value = tipo_precio_temp) _
                                                           And row.Cells("id_promocion").Value.ToString = id_promocion_temp Then

                                        DataGridVenta.Item(1, row.Index).Value -= cantidad * DataGridVenta.Item(9, row.Index).Value
                                        ' A child that goes negative is restored, and the decrease
                                        ' is taken from the row returned by
                                        ' regresarPosicionBusqueda instead, only once per call. A
                                        ' result of 0 counts as not found, so row 0 is never used
                                        ' as the substitute.
                                        If DataGridVenta.Item(1, row.Index).Value < 0 Then
                                            If Not seEncontroPromocion Then
                                                Dim filaEncontrada As Integer = funciones.regresarPosicionBusqueda(row.Cells("id_articulo").Value.ToString, "id_cambio", "id_depende", idArticuloTemp, Nothing, DataGridVenta, Not tipo_precio_temp = 0)
                                                If Not filaEncontrada = 0 Then
                                                    DataGridVenta.Item(1, row.Index).Value += cantidad * DataGridVenta.Item(9, row.Index).Value
                                                    DataGridVenta.Item(1, filaEncontrada).Value -= cantidad * DataGridVenta.Item(9, filaEncontrada).Value
                                                    seEncontroPromocion = True
                                                End If
                                            End If
                                        End If

                                    End If
                                Next
                            Else
                                Exit Sub
                            End If

                        End If
                        ' After the decrease, the first type-1 row of the same article (column 7)
                        ' is compared with this row. If it holds more, it drops by the step and is
                        ' repriced; for example, this row at 2 and that row at 3 takes it to 2.
                        Dim valorTemp As Decimal = IIf(Not DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString = "", DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value, 0)
                        Dim valor2 As Decimal = 0
                        For i As Integer = 0 To DataGridVenta.RowCount - 1
                            If Not Trim(DataGridVenta.Item(0, i).Value.ToString()) = "" And DataGridVenta.Item(7, i).Value = idArticuloTemp _
                            And DataGridVenta.Item(11, i).Value = 1 Then
                                valor2 = DataGridVenta.Item(0, i).Value
                                Posicion = i
                                Exit For
                            End If
                        Next
                        If valorTemp < valor2 Then
                            DataGridVenta.Item(0, Posicion).Value -= cantidad
                            DataGridVenta.Item(4, Posicion).Value = DataGridVenta.Item(0, Posicion).Value * DataGridVenta.Item(5, Posicion).Value

                        End If

                    End If
                    ' Runs after every decrease that did not exit early, including a confirmed
                    ' delete, with the trimmed num_tarjeta.
                    EliminaPromoTarjeta()

                    EliminaPuntosLista(Trim(num_tarjeta))
                    calcularTarjetadePuntos()
                End If
            End If
            ' The closing refresh runs in both directions, even on paths that changed nothing,
            ' such as after a limit message.
            CalcularTotalVenta()

            ventas.colorearGrid("cantidad", DataGridVenta)
            funciones.BuscarTextoGridVenta(SolicitudArticulo, "articulo", "id_depende", idArticuloTemp, DataGridVenta, promocion)
            ' The saved row is restored when it still exists, falling back to the first row after
            ' removals; column 1 becomes current in both cases.
            If DataGridVenta.Rows.Count > 0 And DataGridVenta.RowCount - 1 >= myCellIndex Then
                DataGridVenta.CurrentCell = DataGridVenta.Item(1, myCellIndex)

            ElseIf DataGridVenta.Rows.Count > 0 Then
                DataGridVenta.CurrentCell = DataGridVenta.Item(1, 0)

            End If

        Catch ex As Exception
            ' Exceptions are only logged with the form and method name. Edits already made to the
            ' grid or sale table stay, and no message is shown.
            cnx.Log(ex.Message, Me.Name, "AumentaDisminuyeCantidad")
        End Try
    End Sub
End Class
