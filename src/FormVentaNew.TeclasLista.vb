' Handles editing keys and navigation on the sale form. Pressing Delete on DataGridVenta removes
' the current article line and recalculates the sale total. The back button returns from
' PanelVentaFinal to the article list. Changes to txtTotalVenta regenerate points only while that
' panel is showing. Both the Delete handler and the back button refuse to act when lblD_Venta and
' lbIDVentaSuc both hold non-blank text.
Imports System.Data.SqlClient
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Math

Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form


    Private Sub DataGridVenta_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridVenta.KeyUp
        Try

            If e.KeyCode = Keys.Delete Then
                ' Both labels must hold non-blank text for the refusal; if either is blank,
                ' editing goes ahead.
                If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                    ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical)

                    Exit Sub
                End If
                ' The key is marked handled only after the lock check passes.
                e.Handled = True

                If PanelVentaFinal.Visible = False Then
                    ' If digits are pending in Digito, Delete clears them instead of deleting a
                    ' row.
                    If Digito = "" Then
                        If DataGridVenta.RowCount > 0 Then


                            ' Rows whose "especial" value is not "1" are read by column index. If
                            ' column 11 equals 1, columns 12 and 7 are also passed; otherwise
                            ' empty strings are passed in their place.
                            If DataGridVenta("especial", DataGridVenta.CurrentRow.Index).Value.ToString() <> "1" Then
                                If DataGridVenta(0, DataGridVenta.CurrentRow.Index).Value.ToString <> "" Then


                                    If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                                        If DataGridVenta(11, DataGridVenta.CurrentRow.Index).Value = 1 Then
                                            EliminaProductoLista(DataGridVenta(2, DataGridVenta.CurrentRow.Index).Value, DataGridVenta(11, DataGridVenta.CurrentRow.Index).Value, DataGridVenta(12, DataGridVenta.CurrentRow.Index).Value, DataGridVenta(7, DataGridVenta.CurrentRow.Index).Value, False)
                                        Else
                                            EliminaProductoLista(DataGridVenta(2, DataGridVenta.CurrentRow.Index).Value, DataGridVenta(11, DataGridVenta.CurrentRow.Index).Value, "", "", False)
                                        End If

                                        ' Only this branch also resets the family buttons with
                                        ' MostrarBotonesFamilia(0).
                                        CalcularTotalVenta()
                                        MostrarBotonesFamilia(0)
                                        Exit Sub
                                    End If

                                End If
                            Else
                                ' A special row can be deleted when either cantidad or
                                ' cantidad_extra is non-empty. It is read by column name and
                                ' passes True as the last argument.
                                If DataGridVenta("cantidad", DataGridVenta.CurrentRow.Index).Value.ToString <> "" Or DataGridVenta("cantidad_extra", DataGridVenta.CurrentRow.Index).Value.ToString <> "" Then

                                    If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                                        EliminaProductoLista(DataGridVenta("ID_ARTICULO", DataGridVenta.CurrentRow.Index).Value, DataGridVenta("promo", DataGridVenta.CurrentRow.Index).Value, DataGridVenta("id_promocion", DataGridVenta.CurrentRow.Index).Value, DataGridVenta("id_depende", DataGridVenta.CurrentRow.Index).Value, True)

                                        CalcularTotalVenta()
                                        Exit Sub
                                    End If

                                End If

                            End If
                        End If
                    Else
                        Digito = ""
                    End If

                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged with the form and method name, and no message is shown to the
            ' user.
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_KeyUp()")

        End Try
    End Sub


    ''VOLVER TABLA VENTA GENERAL 1 ''

    Private Sub btnVolver_Click(sender As System.Object, e As System.EventArgs) Handles btnVolver.Click
        If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
            ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical)

            Exit Sub
        End If
        ' Restores list editing: enables and focuses the grid, hides the final panel and
        ' re-enables the articles panel.
        DataGridVenta.Enabled = True
        DataGridVenta.Focus()
        PanelVentaFinal.Visible = False
        PanelArticulosGral.Enabled = True

    End Sub

    Private Sub txtTotalVenta_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalVenta.TextChanged
        ' Total changes made while the list is being edited do not trigger GenerarPuntos.
        If PanelVentaFinal.Visible = True Then
            GenerarPuntos()
        End If

    End Sub

End Class
