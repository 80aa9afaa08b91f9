' Manages the detail grid of an outgoing inventory order: adding an article with a quantity,
' editing quantities in the grid and removing rows. Quantities are checked against an automatic
' maximum plus an extra percentage, and going over it needs supervisor approval.
' AgregarArticulosDetalles checks the capture group, then either appends a row or adds to the
' visible row for the same article. It records the approving supervisor's id when one is needed.
' The shared abortachange flag is raised while code writes grid cells, so
' grdPedidoDetalles_CellValueChanged skips those writes and reacts only to user edits. The
' approval helpers show a shared dialog modally and then read the global user ids that the dialog
' leaves set.
Imports System.Windows.Forms
Imports DPFP.Capture
Imports System.Data.OleDb
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports WMPLib
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the captured article and quantity to grdPedidoDetalles. Each check that fails shows a
    ''' message, puts focus back on the field and leaves the grid untouched. The limit compares
    ''' quantity times rango (units per item) against the maximum plus the maximum times the extra
    ''' percentage, so the percentage is used as a fraction.
    ''' </summary>
    Private Sub AgregarArticulosDetalles()
        Try
            ' idUsuarioMaximo carries the approving supervisor's id into the row's
            ' ID_USUARIOMAXIMO value. It stays 0 when no approval was needed.
            Dim idUsuarioMaximo As Integer = 0
            ' RecorrerControles with True runs over the capture group and can set the shared
            ' validar flag. If it does, the add stops here, and the flag is reset so the next
            ' attempt starts clear.
            funciones.RecorrerControles(GroupArticulosDetalle, True)
            If validar = True Then
                validar = False
                Exit Sub
            End If

            If Trim(lblIDArticuloPedido.Text).Length = 0 Then
                ShowMessage.ShowMsg("SELECCIONE EL ARTÍCULO CORRECTAMENTE", ShowMsgImage.Alert)
                txtArticuloPedido.Focus()
                Exit Sub
            End If
            If Trim(txtCantidadPedida.Text).Length = 0 Then
                ShowMessage.ShowMsg("INTRODUZCA LA CANTIDAD DE MERMA POR FAVOR", ShowMsgImage.Alert)
                txtCantidadPedida.Focus()
                Exit Sub
            End If
            ' Text that is not a number makes CDec throw. The outer Catch logs it and tells the
            ' user, and the add is dropped.
            If CDec(txtCantidadPedida.Text) <= 0 Then
                ShowMessage.ShowMsg("LA CANTIDAD DEBE SER MAYOR A 0", ShowMsgImage.Alert)
                txtCantidadPedida.Focus()
                Exit Sub
            End If

            ' A maximum of 0 turns the limit check off. Example: quantity 5 with rango 2 gives 10
            ' units; a maximum of 8 with 0.2 extra allows 8 + 1.6 = 9.6, so 10 is over and the
            ' user is asked.
            If CDec(lblMaximo_Automatico.Text) > 0 Then
                If (CDec(txtCantidadPedida.Text) * CDec(lblRango.Text)) > (CDec(lblMaximo_Automatico.Text) + (CDec(lblMaximo_Automatico.Text) * CDec(lblPorcentaje_Extra.Text))) Then
                    ' The user must first choose Yes and then pass the COORDINADOR approval. If
                    ' either step fails, the add is abandoned and focus returns to the quantity.
                    If ShowMessage.ShowMsg("LA CANTIDAD CAPTURADA SUPERA SUS MÁXIMOS, FAVOR DE VERIFICAR...", "¿DESEA CONTINUAR CON LA CANTIDAD CAPTURADA?", ShowMsgButtons.YesNo) = DialogResult.Yes Then
                        If AutorizarMaximo("COORDINADOR") Then
                            idUsuarioMaximo = IDUsuarioSupervisor
                        Else
                            txtCantidadPedida.Focus()
                            Exit Sub
                        End If
                    Else
                        txtCantidadPedida.Focus()
                        Exit Sub
                    End If

                End If
            End If


            ' A new row is appended only when the article id is not found in the ID_ARTICULO
            ' column. The values must follow the grid's column order. The total is quantity times
            ' rango, and the captured quantity is placed in two different columns.
            If Not funciones.BuscarTextoGrid(lblIDArticuloPedido.Text, "ID_ARTICULO", grdPedidoDetalles) Then
                grdPedidoDetalles.Rows.Add(New Object() {
                   0,
                   lblIDArticuloPedido.Text,
                   txtArticuloPedido.Text,
                   txtCantidadPedida.Text,
                   lblUnidad.Text,
                   lblRango.Text,
                   (CDbl(txtCantidadPedida.Text) * CDbl(lblRango.Text)),
                   1, 0,
                   txtCantidadPedida.Text,
                   0, 0,
                   lblMaximo_Automatico.Text, lblPorcentaje_Extra.Text, idUsuarioMaximo
               })


                ' Row colours are reapplied after the append, the capture group is reset and the
                ' fields are cleared so the next article can be typed at once.
                funciones.AlternarColoresGrid(grdPedidoDetalles)
                funciones.RecorrerControles(GroupArticulosDetalle, False)
                lblIDArticuloPedido.Text = ""
                txtArticuloPedido.Text = ""
                txtCantidadPedida.Text = ""
                txtArticuloPedido.Focus()

            Else

                ' Merging into an existing line: only the first visible row with the same id is
                ' updated. Rows hidden by EliminarArticuloGrid do not match.
                For Each fila As DataGridViewRow In grdPedidoDetalles.Rows

                    ' The cell value is compared as text against the label, so the stored id and
                    ' the label must format the same way.
                    If fila.Cells("id_articulo").Value.ToString = lblIDArticuloPedido.Text And fila.Visible = True Then

                        ' The combined quantity is checked only when no approval was given above
                        ' (idUsuarioMaximo = 0). For example, 3 already listed plus 2 new, with
                        ' rango 2, gives 10 units against a limit of 12, which passes without a
                        ' prompt.
                        If idUsuarioMaximo = 0 And CDec(lblMaximo_Automatico.Text) > 0 And (CDec(fila.Cells("cantidad").Value) + CDec(txtCantidadPedida.Text)) * CDec(fila.Cells("rango").Value) > (CDec(lblMaximo_Automatico.Text) + (CDec(lblMaximo_Automatico.Text) * CDec(lblPorcentaje_Extra.Text))) Then
                            If ShowMessage.ShowMsg("LA SUMA DE LA CANTIDAD CAPTURADA Y LA CANTIDAD DE LISTA SUPERA SUS MÁXIMOS, FAVOR DE VERIFICAR...", "¿DESEA CONTINUAR CON LA CANTIDAD CAPTURADA?", ShowMsgButtons.YesNo) = DialogResult.Yes Then
                                If AutorizarMaximo("COORDINADOR") Then
                                    idUsuarioMaximo = IDUsuarioSupervisor
                                    ' abortachange keeps grdPedidoDetalles_CellValueChanged from
                                    ' re-checking these programmatic writes. It is cleared again
                                    ' before leaving the loop.
                                    abortachange = True
                                    ' Quantity, total and extra quantity move together. For
                                    ' example, 3 plus 2 with rango 2 gives cantidad 5 and
                                    ' CantidadTotal 10.
                                    fila.Cells("cantidad").Value = CDec(fila.Cells("cantidad").Value) + CDec(txtCantidadPedida.Text)
                                    fila.Cells("CantidadTotal").Value = CDec(fila.Cells("cantidad").Value) * CDec(fila.Cells("rango").Value)
                                    ' ARTICULOCANTIDADEXTRA adds up the quantities added to this
                                    ' row through this form, on top of whatever it already held.
                                    fila.Cells("ARTICULOCANTIDADEXTRA").Value = CDec(fila.Cells("ARTICULOCANTIDADEXTRA").Value) + CDec(txtCantidadPedida.Text)
                                    fila.Cells("Modificado").Value = 1
                                    fila.Cells("ID_USUARIOMAXIMO").Value = idUsuarioMaximo
                                    lblIDArticuloPedido.Text = ""
                                    txtArticuloPedido.Text = ""
                                    txtCantidadPedida.Text = ""
                                    abortachange = False
                                    Exit For
                                Else
                                    txtCantidadPedida.Focus()
                                    Exit Sub
                                End If
                            Else
                                txtCantidadPedida.Focus()
                                Exit Sub
                            End If
                        End If
                        ' Reached when the combined quantity is within the limit, or when approval
                        ' was already given by the first check. In that second case, that
                        ' approver's id is stored in ID_USUARIOMAXIMO.
                        abortachange = True
                        fila.Cells("cantidad").Value = CDec(fila.Cells("cantidad").Value) + CDec(txtCantidadPedida.Text)
                        fila.Cells("CantidadTotal").Value = CDec(fila.Cells("cantidad").Value) * CDec(fila.Cells("rango").Value)
                        fila.Cells("ARTICULOCANTIDADEXTRA").Value = CDec(fila.Cells("ARTICULOCANTIDADEXTRA").Value) + CDec(txtCantidadPedida.Text)
                        fila.Cells("Modificado").Value = 1
                        fila.Cells("ID_USUARIOMAXIMO").Value = idUsuarioMaximo
                        lblIDArticuloPedido.Text = ""
                        txtArticuloPedido.Text = ""
                        txtCantidadPedida.Text = ""
                        abortachange = False
                        Exit For
                    End If

                Next

            End If
        Catch ex As Exception
            ' Any conversion or grid error, such as a non-numeric quantity or label, lands here.
            ' The error is logged under this method's name and the user is told to check the
            ' quantity.
            cnx.Log(ex.Message, Me.Name, "AgregarArticulosDetalles")
            ShowMessage.ShowMsg("NO SE PUDO AGREGAR EL ARTÍCULO, FAVOR DE VERIFICAR LA CANTIDAD", ShowMsgImage.Alert)
        End Try
    End Sub

    Private Sub txtArticuloPedido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArticuloPedido.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtArticuloPedido_TextChanged(sender As Object, e As EventArgs) Handles txtArticuloPedido.TextChanged
        Try
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "txtArticuloRevisado_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtArticuloRevisado_TextChanged")
        End Try
    End Sub


    ''' <summary>
    ''' Lets the user keep typing while focus is in the search grid. Letters, digits, spaces and
    ''' backspace are copied into txtArticuloPedido.
    ''' </summary>
    Private Sub DataGridBusquedaCodigoDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigoDetalle.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtArticuloPedido.Text = txtArticuloPedido.Text + e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then

                ' The length check stops Mid from being given a negative length when the text is
                ' already empty.
                If txtArticuloPedido.Text.Length > 0 Then
                    txtArticuloPedido.Text = Mid(txtArticuloPedido.Text, 1, Len(txtArticuloPedido.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticuloPedido.Text = txtArticuloPedido.Text + " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Three key filters run in turn on the same event. The last one is given the trimmed current
    ''' text so it can judge the decimal point against what is already typed.
    ''' </summary>
    Private Sub txtCantidadPedida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidadPedida.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtCantidadPedida.Text), e, True)

    End Sub

    ''' <summary>
    ''' Shows the simple approval dialog modally with the given permission. It then treats a nonzero
    ''' IDUsuarioPedidoAutomatico, set outside this method, as approval and copies it into
    ''' id_usuarioautorizo.
    ''' </summary>
    Private Function Autorizar(ByVal permiso As String)
        Try
            FormAutorizacionesSimples.opcion = permiso
            FormAutorizacionesSimples.ShowDialog()
            ' id_usuarioautorizo is cleared after the dialog closes, so a refusal never leaves an
            ' earlier approver's id behind.
            id_usuarioautorizo = 0
            If IDUsuarioPedidoAutomatico = 0 Then Return False

            id_usuarioautorizo = IDUsuarioPedidoAutomatico
            Return True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "FormHojaCorte", "Autorizar")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "FormHojaCorte", "Autorizar")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Autorizar, but approval is read from IDUsuarioSupervisor. That is why callers
    ''' read IDUsuarioSupervisor right after it returns True.
    ''' </summary>
    Private Function AutorizarMaximo(ByVal permiso As String)
        Try
            FormAutorizacionesSimples.opcion = permiso
            FormAutorizacionesSimples.ShowDialog()
            id_usuarioautorizo = 0
            If IDUsuarioSupervisor = 0 Then Return False

            id_usuarioautorizo = IDUsuarioSupervisor
            Return True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "FormHojaCorte", "AutorizarMaximo")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "FormHojaCorte", "AutorizarMaximo")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Chooses the approval dialog from the LECTOR_HUELLA audit setting. When the query reports the
    ''' setting as 1, FormAutorizacionesSimples is shown; otherwise FormAutorizaciones is shown.
    ''' Both have their cancel button hidden first.
    ''' </summary>
    Private Function autorizarGuardarInvFisico(ByVal permiso As String)
        Try
            Dim lectorhuella As Boolean = False
            lectorhuella = cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")
            If lectorhuella Then


                FormAutorizacionesSimples.opcion = permiso
                FormAutorizacionesSimples.btnCancelar.Visible = False
                FormAutorizacionesSimples.ShowDialog()

            Else


                FormAutorizaciones.opcion = permiso
                FormAutorizaciones.btnCancelar.Visible = False
                FormAutorizaciones.ShowDialog()



            End If

            ' The result depends only on IDUsuarioSupervisor after the dialog closes; 0 means not
            ' approved.
            If IDUsuarioSupervisor = 0 Then Return False


            Return True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "FormMovimientoInventarioSalida", "autorizarGuardarInvFisico")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "FormMovimientoInventarioSalida", "autorizarGuardarInvFisico")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks a user edit in the current row. Rows without a folioPedido are removed. Otherwise the
    ''' quantity is capped at CANTIDADREAL, checked against the maximum when one is set, and the row
    ''' is marked Modificado = 1 with the editing user or approver stamped on it.
    ''' </summary>
    Private Sub grdPedidoDetalles_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdPedidoDetalles.CellValueChanged
        Try
            ' Returns at once for writes made by code that raised abortachange, including the
            ' writes made below.
            If abortachange Then Exit Sub
            If grdPedidoDetalles.RowCount = 0 Then Exit Sub
            ' The handler reads CurrentRow rather than e.RowIndex, so it relies on the edited cell
            ' being in the current row.
            If Not grdPedidoDetalles("folioPedido", grdPedidoDetalles.CurrentRow.Index).Value Is DBNull.Value Then
                If Not grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value Is DBNull.Value Then
                    If grdPedidoDetalles("MAXIMOAUTOMATICO", grdPedidoDetalles.CurrentRow.Index).Value > 0 Then
                        ' Capping example: CANTIDADREAL 4 and a typed 6 puts cantidad back to 4
                        ' and recomputes the total as 4 times rango.
                        If grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value > grdPedidoDetalles("CANTIDADREAL", grdPedidoDetalles.CurrentRow.Index).Value Then
                            ShowMessage.ShowMsg("LA CANTIDAD DEBE SER MENOR O IGUAL A LA SOLICITADA POR EL PEDIDO PEDIDO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert)
                            abortachange = True
                            grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                            grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value = grdPedidoDetalles("CANTIDADREAL", grdPedidoDetalles.CurrentRow.Index).Value
                            grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value)
                        Else


                            ' Within-limit example: cantidad 4 with rango 2 gives 8 units, against
                            ' a maximum of 10 with 0.1 extra, which allows 11. The edit is
                            ' accepted and the total is set to 8.
                            If (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value) <= (grdPedidoDetalles("MAXIMOAUTOMATICO", grdPedidoDetalles.CurrentRow.Index).Value + (grdPedidoDetalles("MAXIMOAUTOMATICO", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("PORCENTAJEEXTRA", grdPedidoDetalles.CurrentRow.Index).Value)) Then
                                abortachange = True
                                grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                                grdPedidoDetalles("ID_UsuarioModifica", grdPedidoDetalles.CurrentRow.Index).Value = IDUsuario
                                grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value)

                            Else
                                If ShowMessage.ShowMsg("LA CANTIDAD CAPTURADA SUPERA SUS MÁXIMOS, FAVOR DE VERIFICAR...", "¿DESEA CONTINUAR CON LA CANTIDAD CAPTURADA?", ShowMsgButtons.YesNo) = DialogResult.Yes Then
                                    ' After approval the edited quantity is kept and the
                                    ' supervisor's id goes into ID_UsuarioMaximo.
                                    If AutorizarMaximo("COORDINADOR") Then
                                        abortachange = True
                                        grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                                        grdPedidoDetalles("ID_UsuarioModifica", grdPedidoDetalles.CurrentRow.Index).Value = IDUsuario
                                        grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value)
                                        grdPedidoDetalles("ID_UsuarioMaximo", grdPedidoDetalles.CurrentRow.Index).Value = IDUsuarioSupervisor
                                    Else
                                        ' If the user refuses or approval fails, both quantity and
                                        ' total are set to 0 and the user must enter a valid
                                        ' quantity again.
                                        ShowMessage.ShowMsg("LA CANTIDAD Y CANTIDAD TOTAL SE PONDRÁN EN 0, FAVOR DE CAPTURAR UNA CANTIDAD CORRECTA...", ShowMsgImage.Alert)
                                        abortachange = True
                                        grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                                        grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value = 0
                                        grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = 0
                                    End If
                                Else
                                    ShowMessage.ShowMsg("LA CANTIDAD Y CANTIDAD TOTAL SE PONDRÁN EN 0, FAVOR DE CAPTURAR UNA CANTIDAD CORRECTA...", ShowMsgImage.Alert)
                                    abortachange = True
                                    grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                                    grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value = 0
                                    grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = 0
                                End If
                            End If
                        End If
                    Else
                        ' When there is no automatic maximum, only the cap at CANTIDADREAL
                        ' applies.
                        If grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value > grdPedidoDetalles("CANTIDADREAL", grdPedidoDetalles.CurrentRow.Index).Value Then
                            ShowMessage.ShowMsg("LA CANTIDAD DEBE SER MENOR O IGUAL A LA SOLICITADA POR EL PEDIDO PEDIDO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert)
                            abortachange = True
                            grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                            grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value = grdPedidoDetalles("CANTIDADREAL", grdPedidoDetalles.CurrentRow.Index).Value
                            grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value)
                        Else
                            abortachange = True
                            grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 1
                            grdPedidoDetalles("ID_UsuarioModifica", grdPedidoDetalles.CurrentRow.Index).Value = IDUsuario
                            grdPedidoDetalles("CANTIDADTOTAL", grdPedidoDetalles.CurrentRow.Index).Value = (grdPedidoDetalles("CANTIDAD", grdPedidoDetalles.CurrentRow.Index).Value * grdPedidoDetalles("RANGO", grdPedidoDetalles.CurrentRow.Index).Value)

                        End If
                    End If
                    ' A single reset covers every branch above that raised the flag.
                    abortachange = False
                End If
            Else
                grdPedidoDetalles.Rows.RemoveAt(grdPedidoDetalles.CurrentRow.Index)
            End If
        Catch ex As Exception
            ' The article id is added to the log message when a current row exists, to help trace
            ' which line failed.
            cnx.Log(ex.Message & If(grdPedidoDetalles.CurrentRow Is Nothing, "", Convert.ToString(grdPedidoDetalles.CurrentRow.Cells("id_articulo").Value)), Me.Name, "grdPedidoDetalles_CellValueChanged")
        End Try

    End Sub


    ''' <summary>
    ''' The Delete key goes through the same confirmed removal as EliminarArticuloGrid.
    ''' </summary>
    Private Sub grdPedidoDetalles_KeyDown(sender As Object, e As KeyEventArgs) Handles grdPedidoDetalles.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                EliminarArticuloGrid()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "grdPedidoDetalles_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current row after confirmation and approval. cnx.permisoCoordinador must leave
    ''' both IDUsuarioSupervisor and IDUsuarioSupervisorSuc nonzero. When LECTOR_HUELLA is on, the
    ''' fingerprint check must also pass. Rows with no folioPedido are left as they are.
    ''' </summary>
    Private Sub EliminarArticuloGrid()
        Try

            If grdPedidoDetalles.CurrentRow Is Nothing Then
                Exit Sub
            End If
            If ShowMessage.ShowMsg("Se quitará este artículo de la lista", "¿Desea continuar?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                cnx.permisoCoordinador()
                If Not IDUsuarioSupervisor = 0 And Not IDUsuarioSupervisorSuc = 0 Then
                    Dim lectorhuella As Boolean = cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")
                    If lectorhuella Then


                        Dim handler As ClassHuella = New ClassHuella()
                        If Not handler.validarHuella(CStr(IDUsuarioSupervisor), CStr(IDUsuarioSupervisorSuc)) Then Exit Sub


                    End If


                    ' Rows with a positive id_articulo are hidden, marked Modificado = 2 and
                    ' stamped with the supervisor as remover. Other rows are removed from the grid
                    ' outright.
                    If Not grdPedidoDetalles("folioPedido", grdPedidoDetalles.CurrentRow.Index).Value Is DBNull.Value Then
                        If grdPedidoDetalles("id_articulo", grdPedidoDetalles.CurrentRow.Index).Value > 0 Then
                            abortachange = True
                            grdPedidoDetalles("ID_UsuarioElimina", grdPedidoDetalles.CurrentRow.Index).Value = IDUsuarioSupervisor
                            grdPedidoDetalles("Modificado", grdPedidoDetalles.CurrentRow.Index).Value = 2
                            ' Hiding keeps the row in the grid with its marks. The Visible test in
                            ' AgregarArticulosDetalles then ignores it when merging.
                            grdPedidoDetalles.Rows(grdPedidoDetalles.CurrentRow.Index).Visible = False
                            abortachange = False
                        Else
                            grdPedidoDetalles.Rows.RemoveAt(grdPedidoDetalles.CurrentRow.Index)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminarArticuloGrid")
        End Try
    End Sub

    ''' <summary>
    ''' Fills gridDiferencias with the physical inventory report for the current branch. The form's
    ''' date is first converted to MySQL date format.
    ''' </summary>
    Private Sub TSInventario_Click(sender As Object, e As EventArgs) Handles TSInventario.Click
        Try
            Dim array As New ArrayList
            array.Clear()
            Dim fechaSql As String = funciones.ConvertirFechaaMysql(CStr(fecha))
            array = inventario.ReporteInventarioFisico(gridDiferencias, fechaSql, IDSucursal)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSInventario_Click()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL OBTENER INVENTARIO DE PRUEBA", ShowMsgImage.Critical)
        End Try
    End Sub

End Class
