' Lists today's balances for delivery drivers and starts a cash withdrawal for one selected
' driver. The Shown handler fills the grid through venta.consultaSaldosRepartidores and computes
' the cash, card and overall totals for home-delivery payments. Today's special-order advances are
' added to the cash and overall totals. A grid click toggles the check cell, and the save button
' or the R key runs the withdrawal handler. That handler validates the selection, fills
' FormCajaRetiro, shows it modally and then reruns the Shown handler. IDRepartidor and
' IDRepartidorSuc are shared state: the withdrawal sets them and the Shown handler resets them to
' 0.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Public Class FormConsultaSaldosRepartidor

#Region "variables"
    ''' <summary>
    ''' cnx runs every scalar query and error log here, venta supplies the sales checks and grid
    ''' loading, and funciones does the Excel export.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim venta As New ClassVenta
#End Region

#Region "boton salir"

    Private Sub ToolStripSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form the same way the exit button does.
    ''' </summary>
    Private Sub FormConsultaSaldosRepartidor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If

    End Sub

#End Region

#Region "ir a forma retiro"

    Private Sub tsGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try

            Dim hayCheck As Boolean = False
            Dim contSeleccionados As Integer = 0
            Dim saldoRepartidor As Decimal = 0


            ' Read up front because the user lookups below depend on it. The value "0" adds a
            ' branch filter, and any other value looks users up by id only.
            Dim trabajaComoRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            ' Once the register cut exists, no withdrawal is allowed and nothing else in the
            ' handler runs.
            If venta.cajaTieneCorte(Me.Name) Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE. NO PUEDE HACER MAS RETIROS.", ShowMsgImage.Security)
            Else

                ' Only a warning: the flow continues even when today's unassembled home-delivery
                ' orders exist in this branch. The same applies to the pending-exit check below.
                If cnx.devolverRegistro(Me.Name, "select id_venta from venta where armado=0  and id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and id_tipoventa=2 and status=1 limit 1; ") Then
                    ShowMessage.ShowMsg("HAY PEDIDOS DE DOMICILIO PENDIENTES DE DAR BOLSA", ShowMsgImage.Alert)
                End If

                'OTRA VALIDACION PEDIDOS PENDIENTES DE DAR SALIDA
                If venta.pendientesSalida() Then
                    ShowMessage.ShowMsg("HAY PEDIDOS DE DOMICILIO PENDIENTES DE DAR SALIDA.", ShowMsgImage.Alert)
                End If

                ' Counts the checked rows. Cell 0 can hold True (from a checkbox edit) or 1 (set
                ' by the CellClick handler), so both values count as checked.
                If gridRepartidores.RowCount > 0 Then
                    For r = gridRepartidores.Rows.Count - 1 To 0 Step -1
                        If gridRepartidores.Rows(r).Cells(0).Value = True Or gridRepartidores.Rows(r).Cells(0).Value = 1 Then
                            hayCheck = True
                            contSeleccionados = contSeleccionados + 1
                        End If
                    Next
                    If hayCheck Then
                        ' Only exactly one checked row proceeds. Zero checked rows focuses the
                        ' grid with a message, and two or more show the "only one" message.
                        If contSeleccionados = 1 Then
                            For i = gridRepartidores.Rows.Count - 1 To 0 Step -1
                                If gridRepartidores.Rows(i).Cells(0).Value = True Or gridRepartidores.Rows(i).Cells(0).Value = 1 Then
                                    ' Cell 1 is taken as the user id, cell 2 as its branch and
                                    ' cell 7 as the balance. A blank balance leaves
                                    ' saldoRepartidor at 0, which leads to the "all money
                                    ' delivered" message.
                                    IDRepartidor = CInt(gridRepartidores.Rows(i).Cells(1).Value)
                                    IDRepartidorSuc = CInt(gridRepartidores.Rows(i).Cells(2).Value)
                                    If gridRepartidores.Rows(i).Cells(7).Value.ToString <> "" Then
                                        saldoRepartidor = CDec(gridRepartidores.Rows(i).Cells(7).Value)
                                    End If

                                End If
                            Next
                            ' ver si el repartidoor tiene pedidos pendientes de regresa
                            If venta.pendientesRegreso(IDRepartidor, IDRepartidorSuc) Then
                                ' This Return, and the two below, leave the handler before the
                                ' refresh call that follows this block, so the grid and the driver
                                ' ids keep their current values.
                                ShowMessage.ShowMsg("EL REPARTIDOR TIENE PEDIDOS PENDIENTES DE DAR REGRESO.", ShowMsgImage.Alert)
                                Return
                            ElseIf venta.prestamoPendiente(IDRepartidor, IDRepartidorSuc) Then
                                ShowMessage.ShowMsg("EL REPARTIDOR TIENE PRÉSTAMO PENDIENTE DE PAGAR.", ShowMsgImage.Alert)
                                Return
                            ElseIf venta.fnRepartidoresSinSalida(Me.Name, IDRepartidor, IDRepartidorSuc) Then
                                ShowMessage.ShowMsg("EL REPARTIDOR NO HA DADO SALIDA EN CHECADOR, VERIFIQUE POR FAVOR...", ShowMsgImage.Info)
                                Return
                            Else
                                ' Only a positive balance opens the withdrawal form.
                                If saldoRepartidor > 0 Then
                                    FormCajaRetiro.lbIDUsuario.Text = IDRepartidor
                                    FormCajaRetiro.lbIDUsuarioSucursal.Text = IDRepartidorSuc

                                    ' With the configuration "0", the name and caja value are
                                    ' looked up by user and branch. Otherwise they are looked up
                                    ' by user id alone, taking the first active match.
                                    If trabajaComoRepartidor = "0" Then
                                        FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  and id_sucursal='" & IDRepartidorSuc & "' AND STATUS=1 LIMIT 0,1;")
                                        monto_repartidor = cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "' and id_sucursal='" & IDRepartidorSuc & "' and status=1 limit 0,1;")
                                    Else
                                        FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  AND STATUS=1 LIMIT 0,1;")
                                        monto_repartidor = cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "'  and status=1 limit 0,1;")
                                    End If

                                    Dim tabla As Object
                                    ' Walks every row but acts only on checked ones. Because
                                    ' exactly one row passed the count above, the dialog opens
                                    ' once.
                                    For Each row As DataGridViewRow In gridRepartidores.Rows
                                        If ((row.Cells("seleccion").Value = True) Or (row.Cells("seleccion").Value = 1)) Then
                                            tabla = row.Cells("tipo_pago").Value
                                            ' A "PAGO ANTICIPO" row opens the withdrawal form in
                                            ' PEDIDOESPECIAL mode, and any other payment type uses
                                            ' TELSINVALIDAR.
                                            If tabla = "PAGO ANTICIPO" Then
                                                FormCajaRetiro.tipoVenta = "PEDIDOESPECIAL"
                                            Else
                                                FormCajaRetiro.tipoVenta = "TELSINVALIDAR"
                                            End If

                                            ' The suggested amount is the smaller of the grid
                                            ' balance and the user's caja value. For example, a
                                            ' balance of 500 and caja of 300 suggests 300, while a
                                            ' balance of 200 and caja of 300 suggests 200.
                                            If saldoRepartidor > monto_repartidor Then
                                                FormCajaRetiro.txtCantidadRetiro.Text = monto_repartidor
                                            Else
                                                FormCajaRetiro.txtCantidadRetiro.Text = saldoRepartidor
                                            End If

                                            ' ShowDialog is modal, so the refresh below runs only
                                            ' after the withdrawal form closes.
                                            FormCajaRetiro.ShowDialog()
                                        End If
                                    Next
                                Else
                                    ShowMessage.ShowMsg("EL REPARTIDOR A ENTREGADO TODO EL DINERO.", ShowMsgImage.Alert)
                                End If

                            End If

                            ' Reloads the grid and totals after the dialog or the "all money"
                            ' message. This also resets IDRepartidor and IDRepartidorSuc to 0.
                            FormConsultaSaldosRepartidor_Shown(sender, e)

                        ElseIf contSeleccionados > 1 Then
                            ShowMessage.ShowMsg("DEBES SELECCIONAR SOLO UN REPARTIDOR PARA EL RETIRO", ShowMsgImage.Alert)
                        End If
                    Else
                        Me.gridRepartidores.Focus()
                        ShowMessage.ShowMsg("DEBES SELECCIONAR UN REPARTIDOR PARA EL RETIRO.", ShowMsgImage.Alert)
                    End If
                Else
                    ShowMessage.ShowMsg("NO HAY REPARTIDORES EN LA LISTA PARA HACER RETIRO.", ShowMsgImage.Alert)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tsGuardar_Click()")
        End Try
    End Sub

#End Region

#Region "grid repartidores"

    ''' <summary>
    ''' Commits a checkbox edit right away, so cell 0 already holds the new value when the
    ''' withdrawal handler reads it. Without this, the pre-edit value would stay until the cell lost
    ''' focus.
    ''' </summary>
    Private Sub gridRepartidores_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridRepartidores.CurrentCellDirtyStateChanged
        Try

            If gridRepartidores.IsCurrentCellDirty Then
                gridRepartidores.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "gridRepartidores_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridRepartidores_CurrentCellDirtyStateChanged")
        End Try
    End Sub

#End Region

#Region "btnExcel"
    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        Try

            ' Export runs only when the grid has rows. The progress bar and label are passed in so
            ' the export can report its progress.
            If gridRepartidores.RowCount > 0 Then
                funciones.GuardarExcel(ProgressBarAreas, gridRepartidores, lblPorcentaje)

            End If


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSExcel_Click")
        End Try
    End Sub

#End Region

#Region "Shown"

    Private Sub FormConsultaSaldosRepartidor_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try


            Dim trabajaComoRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")


            gridRepartidores.Focus()
            venta.consultaSaldosRepartidores(gridRepartidores)
            ' Cash total: the sum of the real amounts for payment type 1 on today's active
            ' home-delivery sales in this branch that are not fully paid. SUM over no rows gives
            ' NULL, so the text can come back empty, which is handled below.
            TxtTotalEfectivo.Text = cnx.DevolverCAMPO(Me.Name, "select sum(vdp.importereal) from venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where v.status = 1 And vdp.status = 1 and date(v.fechaalta)=curdate() and v.id_tipoventa = (select id_tipoventa from tipoventa where status=1 and domicilio=1) and vdp.id_tipopagoventa=1 and todopagado=0 and v.id_sucursal='" & IDSucursal & "';")
            Dim ralationTotalPedidosEspecialEfectivo As Decimal
            ' Sums today's special-order advances linked through tiempo to a delivery user. Under
            ' "0" the user join also matches the branch. IFNULL turns no rows into 0, and the
            ' value is formatted to two decimals before it is stored as a Decimal.
            If trabajaComoRepartidor = "0" Then
                ralationTotalPedidosEspecialEfectivo = Format(CDec(cnx.DevolverCAMPO(Me.Name, " SELECT IFNULL(SUM(a.anticipo), 0) TOTALVENTAS FROM pedidoespecial p INNER JOIN anticipos a ON a.id_pedidoespecial = p.id_pedidoespecial AND a.id_pedidoespecialsucursal = p.id_sucursal INNER JOIN tiempo t ON t.id_venta = p.id_pedidoespecial INNER JOIN usuario u ON u.id_usuario = t.id_usuariorepartidor AND u.id_sucursal = t.id_usuariorepartidorsucursal WHERE DATE(p.fechaalta) = DATE(NOW()) AND DATE(t.fechaalta) = DATE(NOW()) AND t.id_sucursal = '" & IDSucursal & "' AND t.status = 1 AND p.status = 1;")), "###0.00")
            Else
                ralationTotalPedidosEspecialEfectivo = Format(CDec(cnx.DevolverCAMPO(Me.Name, " SELECT IFNULL(SUM(a.anticipo), 0) TOTALVENTAS FROM pedidoespecial p INNER JOIN anticipos a ON a.id_pedidoespecial = p.id_pedidoespecial AND a.id_pedidoespecialsucursal = p.id_sucursal INNER JOIN tiempo t ON t.id_venta = p.id_pedidoespecial INNER JOIN usuario u ON u.id_usuario = t.id_usuariorepartidor  WHERE DATE(p.fechaalta) = DATE(NOW()) AND DATE(t.fechaalta) = DATE(NOW()) AND t.id_sucursal = '" & IDSucursal & "' AND t.status = 1 AND p.status = 1;")), "###0.00")
            End If

            ' An empty cash total means there were no cash payments, so the advances alone are
            ' shown. Otherwise both are added: 1200.50 in cash plus 300.00 in advances gives
            ' 1500.50.
            If TxtTotalEfectivo.Text = "" Then
                TxtTotalEfectivo.Text = ralationTotalPedidosEspecialEfectivo
            Else
                TxtTotalEfectivo.Text = CDec(TxtTotalEfectivo.Text) + ralationTotalPedidosEspecialEfectivo
            End If

            ' The card total covers payment type 2 only and does not include the advances.
            txtTotalTarjeta.Text = cnx.DevolverCAMPO(Me.Name, "select sum(vdp.importereal) from venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where v.status = 1 And vdp.status = 1 and date(v.fechaalta)=curdate() and v.id_tipoventa = (select id_tipoventa from tipoventa where status=1 and domicilio=1) and vdp.id_tipopagoventa=2 and todopagado=0 and v.id_sucursal='" & IDSucursal & "';")
            ' The overall total covers all payment types, then receives the same advance amount
            ' with the same empty-text handling as the cash total.
            txtTotal.Text = cnx.DevolverCAMPO(Me.Name, "select sum(vdp.importereal) from venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where v.status = 1 And vdp.status = 1 and date(v.fechaalta)=curdate() and v.id_tipoventa = (select id_tipoventa from tipoventa where status=1 and domicilio=1) and todopagado=0 and v.id_sucursal='" & IDSucursal & "';")
            If txtTotal.Text = "" Then
                txtTotal.Text = ralationTotalPedidosEspecialEfectivo
            Else
                txtTotal.Text = CDec(txtTotal.Text) + ralationTotalPedidosEspecialEfectivo
            End If

            ' Clears the shared driver ids so a later withdrawal cannot reuse a previous
            ' selection.
            IDRepartidor = 0
            IDRepartidorSuc = 0
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormConsultaSaldosRepartidor_Shown")
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' A click on any data cell toggles the check in cell 0 of the current row, and header clicks
    ''' (row -1) are ignored. Convert.ToInt32 maps True to 1 and False to 0, so a checked row
    ''' becomes 0 and an unchecked one becomes 1.
    ''' </summary>
    Private Sub gridRepartidores_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRepartidores.CellClick
        If e.RowIndex = -1 Then

        Else

            If Convert.ToInt32(gridRepartidores.Rows(gridRepartidores.CurrentRow.Index).Cells(0).Value) = 0 Then
                gridRepartidores.Rows(gridRepartidores.CurrentRow.Index).Cells(0).Value = 1
            Else
                gridRepartidores.Rows(gridRepartidores.CurrentRow.Index).Cells(0).Value = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' R in the grid is a shortcut for the withdrawal button and runs the same checks.
    ''' </summary>
    Private Sub gridRepartidores_KeyDown(sender As Object, e As KeyEventArgs) Handles gridRepartidores.KeyDown
        If e.KeyValue = Keys.R Then
            tsGuardar_Click(sender, e)
        End If
    End Sub
End Class
