''' <summary>
''' Lets the cashier choose cash, card or mixed payment for a sale and hands off to the shared
''' FormPagoVenta instance, which it clears, configures and opens modally. The caller sets form,
''' opcionCobro, EsPlataforma and codigoOut first: form must be set before any button or shortcut
''' runs, since most handlers call form.ToUpper. On Shown, a branch query decides whether the card
''' and mixed buttons are usable. Plataforma sales are refused for cash and mixed payment. The
''' return path re-enables the matching sale form before closing.
''' </summary>
Public Class FormSeleccionTipoPago
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' form is compared upper-cased against FORMVENTANEW and FORMVENTATELEFONONEW. opcionCobro
    ''' "COBRAR" enables only FormPagoVenta's charge button and "GUARDAR" only its save button; any
    ''' other value leaves both as they are.
    ''' </summary>
    Public form, opcionCobro As String
    Public EsRappi As Boolean = False
    Public EsPlataforma As Boolean = False
    ''' <summary>
    ''' When not empty, it is copied into FormPagoVenta.txtOperacion on the card path only.
    ''' </summary>
    Public codigoOut As String = ""
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Enter is reported as handled here, so it never activates a focused button; every other
        ' key goes to the base handling.
        If keyData = Keys.Enter OrElse MyBase.ProcessCmdKey(msg, keyData) Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub btnEfectivo_Click(sender As Object, e As EventArgs) Handles btnEfectivo.Click
        ' The Plataforma check applies only to the two known caller names; any other form value
        ' skips it and goes on to open the cash payment.
        Select Case form.ToUpper
            Case "FORMVENTATELEFONONEW"
                If (EsPlataforma) Then
                    ShowMessage.ShowMsg("LAS VENTAS DE PLATAFORMA SOLO SE PERMITEN EN TARJETA", ShowMsgImage.Alert)
                    Return
                End If
            Case "FORMVENTANEW"
                If (EsPlataforma) Then
                    ShowMessage.ShowMsg("LAS VENTAS WEB SOLO SE PERMITEN EN TARJETA", ShowMsgImage.Alert)
                    Return
                End If
        End Select
        ' Clearing runs first so data from an earlier payment cannot survive into the settings
        ' applied below.
        FormPagoVenta.limpiarDatosPago()
        FormPagoVenta.EsPlataforma = EsPlataforma
        FormPagoVenta.btnEfectivo.Enabled = True
        FormPagoVenta.btnTarjeta.Enabled = False
        FormPagoVenta.txtEfectivo.Enabled = True
        FormPagoVenta.txtSeleccion.Text = "PAGO CON EFECTIVO"
        FormPagoVenta.lbOperacion.Visible = False
        FormPagoVenta.txtOperacion.Visible = False
        If opcionCobro = "COBRAR" Then
            FormPagoVenta.btnGuardar.Enabled = False
            FormPagoVenta.btnCobrar.Enabled = True
        ElseIf opcionCobro = "GUARDAR" Then
            FormPagoVenta.btnGuardar.Enabled = True
            FormPagoVenta.btnCobrar.Enabled = False
        End If
        FormPagoVenta.form = form
        FormPagoVenta.ShowDialog()
    End Sub

    ''' <summary>
    ''' For an unknown form value, nothing is re-enabled and the form just closes.
    ''' </summary>
    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        Select Case form.ToUpper
            Case "FORMVENTANEW"
                FormVentaNew.Enabled = True
            Case "FORMVENTATELEFONONEW"
                FormVentaTelefonoNew.Enabled = True
        End Select
        Close()
    End Sub
    Private Sub FormSeleccionTipoPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' IDSucursal is concatenated into the SQL. The result is tested as a Boolean, and it alone
        ' decides whether card and mixed payment are offered.
        Dim idST = cnx.devolverRegistro(Me.Name, "select id_sucursaltarjeta from sucursaltarjeta where status=1 and id_sucursal='" & IDSucursal & "' and tarjeta=1 limit 1;")
        If (idST) Then
            btnTarjeta.Enabled = True
            btnEfectivoTarjeta.Enabled = True
        Else
            btnTarjeta.Enabled = False
            btnEfectivoTarjeta.Enabled = False
        End If
    End Sub
    Private Sub btnTarjeta_Click(sender As Object, e As EventArgs) Handles btnTarjeta.Click
        FormPagoVenta.limpiarDatosPago()
        FormPagoVenta.EsPlataforma = EsPlataforma
        FormPagoVenta.btnEfectivo.Enabled = False
        FormPagoVenta.btnTarjeta.Enabled = True
        FormPagoVenta.txtSeleccion.Text = "PAGO CON TARJETA"
        FormPagoVenta.txtEfectivo.Enabled = False
        FormPagoVenta.form = form
        ' The whole sale total is treated as still owed, so the card covers the full amount.
        FormPagoVenta.totalRestaEfectivo = FormPagoVenta.txtTotalVenta.Text
        FormPagoVenta.lbOperacion.Visible = True
        FormPagoVenta.txtOperacion.Visible = True
        ' This flag is set for card and mixed payment; the cash path does not touch it here.
        PagoTarjeta = True
        If (Not codigoOut = "") Then
            FormPagoVenta.txtOperacion.Text = codigoOut
        End If
        ' The disabled cash box is filled with the caller's total, e.g. a sale of 150.00 puts
        ' "150.00" in txtEfectivo.
        Select Case form.ToUpper
            Case "FORMVENTANEW"
                FormPagoVenta.txtEfectivo.Text = FormVentaNew.txtTotalVenta.Text
            Case "FORMVENTATELEFONONEW"
                FormPagoVenta.txtEfectivo.Text = FormVentaTelefonoNew.txtTotalVenta.Text
        End Select
        ' btnTarjeta was enabled a few lines above, so FormPagoVenta's own card handler normally
        ' runs before its dialog appears.
        If FormPagoVenta.btnTarjeta.Enabled Then
            FormPagoVenta.btnTarjeta_Click(sender, e)
        End If
        FormPagoVenta.btnLimpiar.Enabled = False
        If opcionCobro = "COBRAR" Then
            FormPagoVenta.btnGuardar.Enabled = False
            FormPagoVenta.btnCobrar.Enabled = True
            ' Focus goes to whichever action opcionCobro enabled.
            If FormPagoVenta.btnCobrar.Enabled Then FormPagoVenta.btnCobrar.Focus()
        ElseIf opcionCobro = "GUARDAR" Then
            FormPagoVenta.btnGuardar.Enabled = True
            FormPagoVenta.btnCobrar.Enabled = False
            If FormPagoVenta.btnGuardar.Enabled Then FormPagoVenta.btnGuardar.Focus()
        End If
        FormPagoVenta.ShowDialog()
    End Sub
    ''' <summary>
    ''' Mixed payment follows the same Plataforma refusal as cash, but it enables both payment
    ''' buttons and keeps the operation field hidden.
    ''' </summary>
    Private Sub btnEfectivoTarjeta_Click(sender As Object, e As EventArgs) Handles btnEfectivoTarjeta.Click
        Select Case form.ToUpper
            Case "FORMVENTATELEFONONEW"
                If (EsPlataforma) Then
                    ShowMessage.ShowMsg("LAS VENTAS DE PLATAFORMA Y WEB SOLO SE PERMITEN EN TARJETA", ShowMsgImage.Alert)
                    Return
                End If
            Case "FORMVENTANEW"
                If (EsPlataforma) Then
                    ShowMessage.ShowMsg("LAS VENTAS WEB SOLO SE PERMITEN EN TARJETA", ShowMsgImage.Alert)
                    Return
                End If
        End Select
        FormPagoVenta.limpiarDatosPago()
        FormPagoVenta.EsPlataforma = EsPlataforma
        FormPagoVenta.btnEfectivo.Enabled = True
        FormPagoVenta.btnTarjeta.Enabled = True
        FormPagoVenta.txtEfectivo.Enabled = True
        FormPagoVenta.txtSeleccion.Text = "PAGO CON EFECTIVO Y TARJETA"
        FormPagoVenta.lbOperacion.Visible = False
        FormPagoVenta.txtOperacion.Visible = False
        PagoTarjeta = True
        If opcionCobro = "COBRAR" Then
            FormPagoVenta.btnGuardar.Enabled = False
            FormPagoVenta.btnCobrar.Enabled = True
        ElseIf opcionCobro = "GUARDAR" Then
            FormPagoVenta.btnGuardar.Enabled = True
            FormPagoVenta.btnCobrar.Enabled = False
        End If
        FormPagoVenta.form = form
        FormPagoVenta.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each shortcut (F1 cash, F9 card, F12 mixed) fires only while its button is enabled, so the
    ''' branch check on Shown also limits the keyboard. Escape takes the return path.
    ''' </summary>
    Private Sub FormSeleccionTipoPago_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.F1 Then
            If btnEfectivo.Enabled Then
                btnEfectivo_Click(sender, e)
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            If btnTarjeta.Enabled Then
                btnTarjeta_Click(sender, e)
            End If
        End If
        If e.KeyCode = Keys.F12 Then
            If btnEfectivoTarjeta.Enabled Then
                btnEfectivoTarjeta_Click(sender, e)
            End If
        End If
        If (e.KeyCode = Keys.Escape) Then
            btnRegresar_Click(sender, e)
        End If
        ' Alt+F4 goes through the return button so the caller is re-enabled, and it is marked
        ' handled.
        If (e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt) Then
            btnRegresar.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The cash button also swallows Enter.
    ''' </summary>
    Private Sub btnEfectivo_KeyDown(sender As Object, e As KeyEventArgs) Handles btnEfectivo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
