Imports Gma.QrCodeNet.Encoding
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives the committed branch id before its closing time is read into horaCierreSucursal.
    ''' </summary>
    Dim cliente As ClassCliente
    Public horaCierreSucursal As String
    ''' <summary>
    ''' Holds the closing time typed by the operator, as hour, colon, minutes, space and the cmbampm
    ''' text. For example, hour "7", empty minutes and "PM" give "7:00 PM".
    ''' </summary>
    Public horaCierreSucursal2 As String

    ''' <summary>
    ''' Each flag flips on every tick in which its alert is active, so the button alternates between
    ''' two colors. blink serves overdue pending orders and parpadeo serves the special-order
    ''' reminder, so each alert keeps its own phase.
    ''' </summary>
    Dim blink As Boolean
    Dim parpadeo As Boolean

    ''' <summary>
    ''' Set to True around each programmatic refill of a combo, so that selection-change events
    ''' raised by the refill return at once instead of running their logic again.
    ''' </summary>
    Public abortaChange As Boolean


    ''' <summary>
    ''' Limits cmbPlataformas to the platforms configured for the chosen branch. For each active
    ''' platform the handler reads the configuration value named "SUCURSALES APLICA PLATAFORMA "
    ''' plus the platform name, a comma-separated list of branch ids, and keeps the platform when
    ''' the branch is in that list. Example: with platforms 1 and 2 active and only platform 2's
    ''' list holding branch 5, choosing branch 5 shows only platform 2. If no list matches, every
    ''' active platform is shown.
    ''' </summary>
    Private Sub cmbSucursales_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSucursales.SelectedValueChanged
        Try

            Dim idsSucursales As String = ""
            Dim tbPlataforma As DataTable = New DataTable
            Dim idsPlataformas As String = ""
            Dim idSucursalSel As Integer = 0
            Dim nomSucursal As String = ""


            If abortaChange Then
                Exit Sub
            End If

            ' SelectedValue is Nothing while the combo is empty or still being bound, and the
            ' integer assignment below needs a value.
            If cmbSucursales.SelectedValue Is Nothing Then
                Exit Sub
            End If


            ' When ckbSucursales is not checked, the combo choice is ignored and the form's own
            ' IDSucursal is used.
            If ckbSucursales.Checked = True Then
                idSucursalSel = cmbSucursales.SelectedValue
                nomSucursal = cmbSucursales.Text
            Else
                idSucursalSel = IDSucursal
                nomSucursal = cnx.DevolverCAMPO(Me.Name, "SELECT NOMBRE FROM SUCURSAL WHERE ID_SUCURSAL = " & idSucursalSel & ";")
            End If
            tbPlataforma = cnx.DataTable("SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1;")

            If tbPlataforma.Rows.Count > 0 Then
                For x As Integer = 0 To tbPlataforma.Rows.Count - 1
                    idsSucursales = cnx.DevolverCAMPO(Me.Name, "Select Valor From ConfiguracionesAuditoria where configuracion like 'SUCURSALES APLICA PLATAFORMA " & tbPlataforma.Rows(x).Item("plataforma") & "';")
                    ' An empty configuration value is skipped, since it would leave the IN list
                    ' empty in the next query.
                    If idsSucursales <> "" Then
                        ' devolverRegistro is True when the query returns a row, which happens
                        ' only if the selected branch appears in this platform's list.
                        If cnx.devolverRegistro(Me.Name, "SELECT ID_SUCURSAL FROM sucursal WHERE ID_SUCURSAL IN (" & idsSucursales & ") AND ID_SUCURSAL = " & idSucursalSel & ";") = True Then
                            ' The first matching id starts the list and later ids are appended
                            ' after a comma, so no leading comma appears.
                            If idsPlataformas = "" Then
                                idsPlataformas = tbPlataforma.Rows(x).Item("id_plataforma")

                            Else
                                idsPlataformas = idsPlataformas & "," & tbPlataforma.Rows(x).Item("id_plataforma")

                            End If
                        End If
                    End If
                Next
                If idsPlataformas <> "" Then
                    Me.abortaChange = True
                    cnx.LlenarCombo("SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1 AND id_plataforma IN (" & idsPlataformas & ");", cmbPlataformas, "plataforma", "id_plataforma")
                    Me.abortaChange = False
                Else
                    Me.abortaChange = True
                    cnx.LlenarCombo("SELECT id_plataforma, nombre as plataforma FROM plataforma WHERE status = 1;", cmbPlataformas, "plataforma", "id_plataforma")
                    Me.abortaChange = False
                End If
            End If

            ' Re-checks the branch and platform pairing against the refreshed combo; its result is
            ' not used here.
            fnValidaSucursalPlataforma()

            cmbPlataformas.Enabled = True
        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "cmbSucursales_SelectedValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by a user choice, so a programmatic refill of the
    ''' combo does not reload the closing time.
    ''' </summary>
    Private Sub cmbSucursales_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbSucursales.SelectionChangeCommitted
        With cliente
            .idSucursal = Me.cmbSucursales.SelectedValue
            horaCierreSucursal = .HorarioCierreSucursal()
        End With
    End Sub
    Private Sub horaPedido_ValueChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub cmbSucursales_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbSucursales.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(Me.cmbSucursales.Text, e)
    End Sub

    ''' <summary>
    ''' Cancels the loaded pending sale, which needs both the sale id and its branch id. A ventatmp
    ''' row already marked cobrado=1 is not cancelled: the payment data and the form are cleared
    ''' instead. Otherwise the operator must confirm and give a reason, and the sale is removed with
    ''' "VENTA CANCELADA. " plus the reason in upper case.
    ''' </summary>
    Private Sub btnCancelarPendiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarPendiente.Click
        Dim mensaje As String = ""
        Try
            If Trim(Me.lblD_Venta.Text) <> "" And Trim(Me.lbIDVentaSuc.Text) <> "" Then
                If cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" & Trim(Me.lblD_Venta.Text) & "' and id_sucursal='" & Trim(Me.lbIDVentaSuc.Text) & "' and cobrado=1;") = True Then
                    FormPagoVenta.limpiarDatosPago()
                    Limpiar(False)
                    Exit Sub
                End If
                If ShowMessage.ShowMsg("¿SEGURO DESEA CANCELAR LA VENTA PENDIENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    mensaje = InputBox("ESPECIFIQUE EL MOTIVO DE CANCELACIÓN, POR FAVOR.", "MOTIVO DE CANCELACIÓN - CALL CENTER", "")

                    ' A blank reason aborts without deleting anything. InputBox also returns an
                    ' empty string when the operator presses Cancel.
                    If Trim(mensaje).Length = 0 Then
                        ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE CANCELACIÓN, POR FAVOR.", ShowMsgImage.Alert)
                        Exit Sub
                    End If

                    With ventas
                        .id_venta = Trim(Me.lblD_Venta.Text)
                        .id_ventasucursal = Trim(Me.lbIDVentaSuc.Text)
                        .EliminarVentaPendiente("VENTATMP", Trim(Me.lblD_Venta.Text), Trim(Me.lbIDVentaSuc.Text), "VENTA CANCELADA. " & mensaje.ToUpper)
                    End With

                    FormPagoVenta.limpiarDatosPago()
                    Limpiar(False)
                End If

                ' Runs whenever both ids are present, even when the operator answered No. The
                ' pending list is emptied, so the timer stops blinking for it until the list is
                ' reloaded.
                tablaPendientes.Rows.Clear()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCancelarPendiente_Click()")
        End Try
    End Sub

    Private Sub checkTodoPagado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkTodoPagado.CheckedChanged
        ' While a sale id is loaded, btnPendiente stays disabled whatever the check boxes show.
        If Trim(Me.lblD_Venta.Text).Length > 0 Then
            btnPendiente.Enabled = False
            Exit Sub
        End If

        ' If neither check box is checked, btnPendiente keeps whatever state it already had.
        If Me.checkTodoPagado.Checked = True Then
            btnPendiente.Enabled = True
        ElseIf Me.checkPasoporel.Checked = True Then
            If Me.DataGridVenta.RowCount > 0 Then
                ' Walks the rows from last to first, so removing a row cannot shift the index of a
                ' row not yet visited. Each row with ID_ARTICULO 1311 is removed and the total is
                ' recalculated.
                For j As Integer = Me.DataGridVenta.RowCount - 1 To 0 Step -1
                    If Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value = 1311 Then
                        EliminaProductoLista(Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value, Me.DataGridVenta.Rows(j).Cells("promo").Value, Me.DataGridVenta.Rows(j).Cells("id_promocion").Value, Me.DataGridVenta.Rows(j).Cells("id_depende").Value)
                        CalcularTotalVenta()
                    End If
                Next
            End If
            btnPendiente.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects pending rows with pasoporel=0 whose diferencia is below minutosAviso converted to
    ''' seconds. For example, minutosAviso 5 gives the filter "diferencia &lt; 300". While any row
    ''' matches, the button color alternates on each tick; otherwise it is reset to white.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerPendientes.Tick
        Try
            Dim results As DataRow() = Nothing
            Dim avisoPendientes As Boolean = False

            If tablaPendientes.Rows.Count > 0 Then
                results = tablaPendientes.Select("pasoporel=0 and diferencia < " & minutosAviso * 60 & "")
                If results.Length > 0 Then
                    If results.Count > 0 Then
                        avisoPendientes = True
                        If blink Then 'pedidos con aviso del tiempo de duración de la llamada excedido
                            Me.btnPendientes.BackColor = Color.AliceBlue
                            blink = False
                        Else
                            Me.btnPendientes.BackColor = Color.CornflowerBlue
                            blink = True
                        End If
                    Else
                        Me.btnPendientes.BackColor = Color.White
                    End If
                Else
                    Me.btnPendientes.BackColor = Color.White
                End If
            Else
                Me.btnPendientes.BackColor = Color.White
            End If

            ' The special-order reminder only runs when no pending alert is active, so the pending
            ' alert takes priority and its colors are never overwritten in the same tick.
            If Not avisoPendientes Then
                recordatorioPedidosEspecialesParpatedo()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Timer1_Tick()")
        End Try
    End Sub
    ''' <summary>
    ''' Queries the database on every tick in which it runs. It looks for today's pedidoespecial
    ''' rows sent to this branch with status 1, callcenter 1 and recordatorio 0; any such row blinks
    ''' the button, and none sets it to white.
    ''' </summary>
    Private Sub recordatorioPedidosEspecialesParpatedo()
        Dim sQuery As String

        sQuery = "SELECT * FROM pedidoespecial WHERE id_sucursalenviar = '" & IDSucursal & "' AND DATE(fechaalta) = DATE(NOW()) AND status = 1 AND callcenter = 1 AND recordatorio = 0"

        If cnx.devolverRegistro(Me.Name, sQuery) Then
            If parpadeo Then
                Me.btnPendientes.BackColor = Color.AliceBlue
                parpadeo = False
            Else
                Me.btnPendientes.BackColor = Color.CornflowerBlue
                parpadeo = True
            End If
        Else
            Me.btnPendientes.BackColor = Color.White
        End If
    End Sub
    Private Sub txtTipoVenta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtClienteVenta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtNtarjeta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtPGenerados_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtPGastados_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtTotalVentaR_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Typing while the streets grid has focus edits txtCalle instead. Letters and digits are
    ''' appended, Backspace removes the last character only when there is one, Space adds a blank,
    ''' and all other keys are ignored.
    ''' </summary>
    Private Sub gridCalles_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gridCalles.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtCalle.Text = txtCalle.Text & e.KeyChar
            Else
                If e.KeyChar = ControlChars.Back Then
                    If txtCalle.Text.Length > 0 Then txtCalle.Text = Mid(txtCalle.Text, 1, Len(txtCalle.Text) - 1)
                ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                    txtCalle.Text = txtCalle.Text & " "
                End If
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "gridCalles_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the picture box behaves exactly like the back button.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        btnVolver_Click(sender, e)
    End Sub

    Private Sub btnInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicio.Click
        Dim operativoComoRepartidor As String = ""

        ' Only the exact value "0" turns on the client check below. Any other value, including an
        ' empty result, skips it.
        operativoComoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

        If operativoComoRepartidor = "0" Then
            ' Blocks only when client id, phone and colonia id are all empty; any one of them is
            ' enough to continue.
            If Me.lbIDCliente.Text = "" And Me.txtTelefono.Text = "" And Me.lbIDColonia.Text = "" Then
                ShowMessage.ShowMsg("DEBE CAPTURAR LOS DATOS DEL CLIENTE PRIMERO...")
                Exit Sub
            End If
        End If

        ' The family buttons are built only after the branch and platform pairing passes
        ' validation.
        If Not fnValidaSucursalPlataforma() Then
            Exit Sub
        End If
        Me.CrearBotonesFamilia()

        If Me.PanelVentasPendientes.Visible = True Then
            Me.PanelVentasPendientes.Visible = False
        End If

        ' When the final sale panel is showing, btnVolver_Click is run to leave it.
        If Me.PanelVentaFinal.Visible = True Then
            Me.btnVolver_Click(sender, e)
        End If
        Exit Sub
    End Sub

    Private Sub txtHora_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHora.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(Me.txtHora.Text, e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtHora_Leave(sender As Object, e As EventArgs) Handles txtHora.Leave
        Try
            ' Missing minutes default to "00" before the time text is composed. The text is
            ' rebuilt only when an hour is present, so clearing the hour leaves the last composed
            ' value in place.
            If Trim(txtMinutos.Text) = "" Then
                Me.txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                Me.horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtHora_Leave")
        End Try
    End Sub

    Private Sub txtMinutos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinutos.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(Me.txtMinutos.Text, e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtMinutos_Leave(sender As Object, e As EventArgs) Handles txtMinutos.Leave
        Try
            ' Uses the same composition as txtHora_Leave, so the stored time reflects whichever of
            ' the time controls changed last.
            If Trim(txtMinutos.Text) = "" Then
                Me.txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                Me.horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtHora_Leave")
        End Try
    End Sub

    Private Sub cmbampm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbampm.KeyPress
        funciones.TAB(e)
    End Sub
    Private Sub DataGridVenta_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridVenta.CurrentCellDirtyStateChanged
        Try
            ' Commits the edited cell value at once, instead of waiting until the cell loses
            ' focus, so value-change handling sees check box and combo cell edits immediately.
            If Me.DataGridVenta.IsCurrentCellDirty Then
                Me.DataGridVenta.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub btnNewCliente_Click(sender As Object, e As EventArgs) Handles btnNewCliente.Click
        ' Clearing the client ids makes the next save treat the entry as a new client. The phone
        ' is kept, so focus moves to the name when a phone already exists.
        Me.lbIDCliente.Text = ""
        Me.lbIDClienteSuc.Text = ""
        Me.txtNombre.Text = ""
        Me.txtApellido.Text = ""

        If Trim(Me.txtTelefono.Text) <> "" Then
            Me.txtNombre.Focus()
        Else
            Me.txtTelefono.Focus()
        End If


    End Sub

    Private Sub cmbampm_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbampm.SelectionChangeCommitted
        Try
            ' A committed AM/PM choice updates the stored time without waiting for the control to
            ' lose focus.
            If Trim(txtMinutos.Text) = "" Then
                Me.txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                Me.horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbampm_SelectionChangeCommitted")
        End Try
    End Sub

    Private Sub cmbLocalidad_Leave(sender As Object, e As EventArgs) Handles cmbLocalidad.Leave
        Try
            ' Leaving cmbLocalidad also refreshes the stored time, using the same rule as the time
            ' fields.
            If Trim(txtMinutos.Text) = "" Then
                Me.txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                Me.horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbLocalidad_Leave")
        End Try
    End Sub

    Private Sub cmbampm_Leave(sender As Object, e As EventArgs) Handles cmbampm.Leave
        Try
            If Trim(txtMinutos.Text) = "" Then
                Me.txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                Me.horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbampm_Leave")
        End Try
    End Sub

    Private Sub checkPasoporel_CheckedChanged(sender As Object, e As EventArgs) Handles checkPasoporel.CheckedChanged
        ' Uses the same rules as checkTodoPagado_CheckedChanged: a loaded sale id keeps
        ' btnPendiente disabled.
        If Trim(Me.lblD_Venta.Text).Length > 0 Then
            btnPendiente.Enabled = False
            Exit Sub
        End If

        ' Checking this box removes every ID_ARTICULO 1311 row, scanning backwards, and enables
        ' btnPendiente.
        If Me.checkPasoporel.Checked = True Then
            If Me.DataGridVenta.RowCount > 0 Then
                For j As Integer = Me.DataGridVenta.RowCount - 1 To 0 Step -1
                    If Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value = 1311 Then
                        EliminaProductoLista(Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value, Me.DataGridVenta.Rows(j).Cells("promo").Value, Me.DataGridVenta.Rows(j).Cells("id_promocion").Value, Me.DataGridVenta.Rows(j).Cells("id_depende").Value)
                        CalcularTotalVenta()
                    End If
                Next
            End If
            btnPendiente.Enabled = True
        Else
            ' When unchecked, btnPendiente is enabled only if checkTodoPagado is still checked.
            ' Otherwise its state is left unchanged.
            If Me.checkTodoPagado.Checked = True Then
                btnPendiente.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checking this box removes the ID_ARTICULO 1311 rows the same way as checkPasoporel.
    ''' Unchecking it does not add them back.
    ''' </summary>
    Private Sub chkRappi_CheckedChanged(sender As Object, e As EventArgs) Handles chkRappi.CheckedChanged
        If chkRappi.Checked Then
            If Me.DataGridVenta.RowCount > 0 Then
                For j As Integer = Me.DataGridVenta.RowCount - 1 To 0 Step -1
                    If Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value = 1311 Then
                        EliminaProductoLista(Me.DataGridVenta.Rows(j).Cells("ID_ARTICULO").Value, Me.DataGridVenta.Rows(j).Cells("promo").Value, Me.DataGridVenta.Rows(j).Cells("id_promocion").Value, Me.DataGridVenta.Rows(j).Cells("id_depende").Value)
                        CalcularTotalVenta()
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub checkCortesia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkCortesia.CheckedChanged
        Try
            ' Every toggle, on or off, clears the four courtesy fields, so checking the box again
            ' always starts empty.
            Me.txtFolioCortesia.Text = ""
            Me.txtPara.Text = ""
            Me.txtAutoriza.Text = ""
            Me.txtMotivoCortesia.Text = ""

            If Me.checkCortesia.Checked = True Then
                Me.btnAplicaCortesia.Enabled = True
                Me.txtPara.Focus()
            Else
                Me.btnAplicaCortesia.Enabled = False
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "checkCortesia_CheckedChanged()")
        End Try
    End Sub


    Private Sub btnOcultaNota_Click(sender As Object, e As EventArgs) Handles btnOcultaNota.Click
        panelNotas.Visible = False
    End Sub

    Private Sub btnLimpiaNota_Click(sender As Object, e As EventArgs) Handles btnLimpiaNota.Click
        Me.txtNotas.Text = ""
        Me.txtNotas.Focus()
    End Sub

    ''' <summary>
    ''' Positions read by the tick handler that moves the notes panel.
    ''' </summary>
    Dim panloc As Point
    Dim curloc As Point

    ''' <summary>
    ''' Holding the mouse button on the notes panel starts the timer that makes the panel follow the
    ''' cursor. setPositions is called when dragging starts and again when it stops.
    ''' </summary>
    Private Sub panelNotas_MouseDown(sender As Object, e As MouseEventArgs) Handles panelNotas.MouseDown
        Me.TimerMoverPanel.Enabled = True
        Me.TimerMoverPanel.Start()
        Me.setPositions()
    End Sub

    Private Sub panelNotas_MouseUp(sender As Object, e As MouseEventArgs) Handles panelNotas.MouseUp
        Me.TimerMoverPanel.Stop()
        Me.setPositions()
    End Sub

    Private Sub TimerMoverPanel_Tick(sender As Object, e As EventArgs) Handles TimerMoverPanel.Tick
        ' Sets the panel location to panloc minus curloc plus the current cursor position. For
        ' example, panloc (100,50), curloc (120,60) and a cursor at (150,80) place the panel at
        ' (130,70).
        panelNotas.Location = panloc - curloc + Cursor.Position
        Me.setPositions()
    End Sub
End Class
