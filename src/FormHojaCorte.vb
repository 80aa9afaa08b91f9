''' <summary>
''' Lets a branch capture one daily cut sheet and store it in hojacortevirtual: counter withdrawal
''' and final collection, three expenses, and telemarketing cash, each with a typed total. Limpiar
''' loads the branch name and the server date. It then either loads an existing sheet for that
''' branch and day and locks it, or opens the fields for entry. TSGuardar_Click checks the typed
''' totals, compares them with the open cash box movements, and reads a per-day attempt counter kept
''' in configuracionesauditoria. btnAceptar_Click then needs two authorizations before Guardar
''' inserts the row. The id_usuario fields, validartelemarketing and botoncancelar carry state
''' between these steps.
''' </summary>
Public Class FormHojaCorte
    Dim cnx As New ClassConexion()
    Dim funciones As New ClassFunciones
    Dim venta As New ClassVenta()
    Dim huella As New ClassHuella()
    ''' <summary>
    ''' Set by Autorizar ("COORDINADOR" fills the first, "CAJERO-COORDINADOR" the second) and read
    ''' by Guardar when it builds the insert. Each is reset to 0 before its dialog runs.
    ''' </summary>
    Dim id_usuariocoordinador, id_usuariocajero As Integer
    ''' <summary>
    ''' Reloaded from the 'HOJA CORTE VALIDAR TELEMARKETING' setting on every save click. While
    ''' False, neither the telemarketing sum nor a zero telemarketing total blocks saving.
    ''' </summary>
    Dim validartelemarketing As Boolean = False
    ''' <summary>
    ''' When False, Autorizar hides the authorization dialog's cancel button and sets its
    ''' abortaescape flag. The second-attempt path in TSGuardar_Click sets it so authorization
    ''' cannot be skipped.
    ''' </summary>
    Dim botoncancelar As Boolean = True



    ''' <summary>
    ''' Restores the form for a new day's entry and re-enables the close box and toolbar.
    ''' ObtieneSucursal must run before ObtieneHojaCorteVirtual, because the second query filters on
    ''' the date the first writes into txtFecha. Called again after a successful save, so the newly
    ''' inserted row is found and the form locks itself.
    ''' </summary>
    Private Sub Limpiar()
        Me.ControlBox = True
        txtSucursal.Text = ""
        txtFecha.Text = ""
        TSGuardar.Enabled = True
        TSSalir.Enabled = True
        botoncancelar = True
        txtRetiroEfectivoMostrador.Text = ""
        txtRecoleccionFinal.Text = ""
        txtGasto1.Text = ""
        txtGasto2.Text = ""
        txtGasto3.Text = ""
        txtTotalGastos.Text = ""
        txtTotalRecoleccionMostrador.Text = ""
        txtEfectivoTelemarketing.Text = ""
        txtRecoleccionFinalTelemarketing.Text = ""
        txtTotalCorteTelemarketing.Text = ""
        txtObservaciones.Text = ""
        ObtieneSucursal()
        ObtieneHojaCorteVirtual()
        txtRetiroEfectivoMostrador.Focus()
    End Sub

    ''' <summary>
    ''' Switches the ten amount fields and the save button's visibility together. txtObservaciones
    ''' is not touched, because it lives in PanelDetalles, which TSGuardar_Click shows separately.
    ''' </summary>
    Private Sub Habilitar(ByVal habilita As Boolean)
        If habilita Then
            txtRetiroEfectivoMostrador.Enabled = True
            txtRecoleccionFinal.Enabled = True
            txtGasto1.Enabled = True
            txtGasto2.Enabled = True
            txtGasto3.Enabled = True
            txtTotalGastos.Enabled = True
            txtTotalRecoleccionMostrador.Enabled = True
            txtEfectivoTelemarketing.Enabled = True
            txtRecoleccionFinalTelemarketing.Enabled = True
            txtTotalCorteTelemarketing.Enabled = True
            TSGuardar.Visible = True
        Else
            txtRetiroEfectivoMostrador.Enabled = False
            txtRecoleccionFinal.Enabled = False
            txtGasto1.Enabled = False
            txtGasto2.Enabled = False
            txtGasto3.Enabled = False
            txtTotalGastos.Enabled = False
            txtTotalRecoleccionMostrador.Enabled = False
            txtEfectivoTelemarketing.Enabled = False
            txtRecoleccionFinalTelemarketing.Enabled = False
            txtTotalCorteTelemarketing.Enabled = False
            TSGuardar.Visible = False
        End If
    End Sub

    Private Sub ObtieneSucursal()
        Try
            ' The date comes from the database server's CURDATE in day/month/year form, not from
            ' the local clock. All later lookups and the insert use this text, so the sheet's day
            ' follows the server.
            txtSucursal.Text = cnx.DevolverCAMPO(Name, "SELECT nombre FROM Sucursal WHERE id_sucursal = " & IDSucursal)
            txtFecha.Text = cnx.DevolverCAMPO(Name, "SELECT  DATE_FORMAT(CURDATE(),'%d/%m/%Y')")
            cnx.Desconecta()



        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Name, "ObtieneSucursal")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ObtieneSucursal")
        End Try
    End Sub

    Private Sub ObtieneHojaCorteVirtual()
        Try
            Dim valoresleer As MySql.Data.MySqlClient.MySqlDataReader
            ' Only the first matching row for this branch and server day is read, so the loop
            ' below fills the fields at most once. A NULL column leaves its box empty rather than
            ' showing text.
            valoresleer = cnx.consulta("SELECT retiroefectivomostrador, recoleccionfinalmostrador, gasto1, gasto2, gasto3, totalgastos, totalrecoleccionmostrador, retiroefectivotelemarketing, recoleccionfinaltelemarketing, totalcortetelemarketing FROM hojacortevirtual WHERE id_sucursal = " & IDSucursal & " AND DATE(fechaalta) = '" & funciones.ConvertirFechaaMysql(txtFecha.Text) & "' limit 1;")

            If valoresleer.HasRows Then
                While valoresleer.Read()
                    If valoresleer.GetValue(0) Is DBNull.Value Then txtRetiroEfectivoMostrador.Text = "" Else txtRetiroEfectivoMostrador.Text = valoresleer.GetValue(0)
                    If valoresleer.GetValue(1) Is DBNull.Value Then txtRecoleccionFinal.Text = "" Else txtRecoleccionFinal.Text = valoresleer.GetValue(1)
                    If valoresleer.GetValue(2) Is DBNull.Value Then txtGasto1.Text = "" Else txtGasto1.Text = valoresleer.GetValue(2)
                    If valoresleer.GetValue(3) Is DBNull.Value Then txtGasto2.Text = "" Else txtGasto2.Text = valoresleer.GetValue(3)
                    If valoresleer.GetValue(4) Is DBNull.Value Then txtGasto3.Text = "" Else txtGasto3.Text = valoresleer.GetValue(4)
                    If valoresleer.GetValue(5) Is DBNull.Value Then txtTotalGastos.Text = "" Else txtTotalGastos.Text = valoresleer.GetValue(5)
                    If valoresleer.GetValue(6) Is DBNull.Value Then txtTotalRecoleccionMostrador.Text = "" Else txtTotalRecoleccionMostrador.Text = valoresleer.GetValue(6)
                    If valoresleer.GetValue(7) Is DBNull.Value Then txtEfectivoTelemarketing.Text = "" Else txtEfectivoTelemarketing.Text = valoresleer.GetValue(7)
                    If valoresleer.GetValue(8) Is DBNull.Value Then txtRecoleccionFinalTelemarketing.Text = "" Else txtRecoleccionFinalTelemarketing.Text = valoresleer.GetValue(8)
                    If valoresleer.GetValue(9) Is DBNull.Value Then txtTotalCorteTelemarketing.Text = "" Else txtTotalCorteTelemarketing.Text = valoresleer.GetValue(9)
                End While
                ' An existing sheet for today is shown read-only with the save button hidden. Only
                ' when no row exists are the fields opened for entry.
                Habilitar(False)

            Else
                Habilitar(True)
            End If
            valoresleer.Close()
            cnx.Desconecta()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Name, "ObtieneHojaCorteVirtual")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ObtieneHojaCorteVirtual")
        End Try
    End Sub

    ''' <summary>
    ''' Checks that each typed total equals the sum of its parts, in a fixed order: counter, then
    ''' expenses, then telemarketing. The first mismatch shows a message, focuses that total and
    ''' returns False, so only one error is reported per click. Example: withdrawal 1000 plus final
    ''' collection 500 gives 1500. A counter total of 1450 fails here, before the expenses are
    ''' looked at.
    ''' </summary>
    Private Function ValidarTotales()
        Try
            Dim total1, total2, total3 As Decimal
            Dim totalmostrador, totalgastos, totaltele, retiro, recoleccionfinal, gasto1, gasto2, gasto3, retirotele, recoleccionfinaltele As Decimal
            If Decimal.TryParse(txtTotalRecoleccionMostrador.Text, totalmostrador) And Decimal.TryParse(txtTotalGastos.Text, totalgastos) And Decimal.TryParse(txtTotalCorteTelemarketing.Text, totaltele) And Decimal.TryParse(txtRetiroEfectivoMostrador.Text, retiro) And Decimal.TryParse(txtRecoleccionFinal.Text, recoleccionfinal) And Decimal.TryParse(txtGasto1.Text, gasto1) And Decimal.TryParse(txtGasto2.Text, gasto2) And Decimal.TryParse(txtGasto3.Text, gasto3) And Decimal.TryParse(txtEfectivoTelemarketing.Text, retirotele) And Decimal.TryParse(txtRecoleccionFinalTelemarketing.Text, recoleccionfinaltele) Then
                total1 = retiro + recoleccionfinal
                If total1 <> totalmostrador Then
                    ShowMessage.ShowMsg("El importe capturado en el total mostrador es incorrecto, verifique por favor.", ShowMsgImage.Alert, "LanneNex")
                    txtTotalRecoleccionMostrador.Focus()
                    Return False
                Else
                    total2 = gasto1 + gasto2 + gasto3
                    If total2 <> totalgastos Then
                        ShowMessage.ShowMsg("El importe capturado en el total de gastos es incorrecto, verifique por favor.", ShowMsgImage.Alert, "LanneNex")
                        txtTotalGastos.Focus()
                        Return False
                    Else
                        total3 = retirotele + recoleccionfinaltele
                        ' The telemarketing sum is computed every time, but it only blocks saving
                        ' when the setting loaded into validartelemarketing is on.
                        If validartelemarketing And total3 <> totaltele Then
                            ShowMessage.ShowMsg("El importe capturado en el total de telemarketing es incorrecto, verifique por favor.", ShowMsgImage.Alert, "LanneNex")
                            txtTotalCorteTelemarketing.Focus()
                            Return False
                        End If
                    End If
                End If

            End If
            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, "FormHojaCorte", "ValidarTotales")
        End Try
    End Function

    ''' <summary>
    ''' Shows FormAutorizaciones for the given role and reads the outcome from the shared
    ''' IDUsuarioSupervisor and IDUsuarioSupervisorSuc values. Both being 0 counts as refused. Any
    ''' permiso other than the two handled strings returns False without showing the dialog.
    ''' </summary>
    Private Function Autorizar(ByVal permiso As String)
        Try
            If permiso = "CAJERO-COORDINADOR" Then
                FormAutorizaciones.opcion = permiso
                FormAutorizaciones.Titulo = "CAJERO O COORDINADOR QUE AUTORIZA"
                If botoncancelar = False Then
                    FormAutorizaciones.btnCancelar.Visible = False
                    FormAutorizaciones.abortaescape = True
                End If
                FormAutorizaciones.ShowDialog()

                ' Cleared before reading the dialog's result, so an approval from an earlier click
                ' never carries into this one.
                id_usuariocajero = 0
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                    Return False
                Else
                    id_usuariocajero = IDUsuarioSupervisor
                    ' A fingerprint check is added only when a configuracionesauditoria row has
                    ' LECTOR_HUELLA set to 1. A failed check clears the stored user id as well as
                    ' returning False.
                    If cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                        If Not huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) Then
                            id_usuariocajero = 0
                            Return False
                        End If
                    End If
                End If
            ElseIf permiso = "COORDINADOR" Then
                FormAutorizaciones.opcion = permiso
                FormAutorizaciones.Titulo = "COORDINADOR O SUPLENTE QUE AUTORIZA"
                If botoncancelar = False Then
                    FormAutorizaciones.btnCancelar.Visible = False
                    FormAutorizaciones.abortaescape = True
                End If
                FormAutorizaciones.ShowDialog()

                id_usuariocoordinador = 0
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                    Return False
                Else
                    ' Same flow as the cashier branch, but the approving user is kept as the
                    ' coordinator for the insert.
                    id_usuariocoordinador = IDUsuarioSupervisor
                    If cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                        If Not huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) Then
                            id_usuariocoordinador = 0
                            Return False
                        End If
                    End If
                End If
            Else
                Return False
            End If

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
    ''' Inserts the sheet with both authorizing users and the date shown in txtFecha. Each field is
    ''' converted implicitly to Decimal, so an empty field throws. The error is logged and shown,
    ''' nothing is inserted, and the sheet is reopened for editing.
    ''' </summary>
    Private Sub Guardar()
        Try
            Dim gasto1, gasto2, gasto3, totalgastos, totalmostrador, retiro, recoleccionfinal, retirotele, recoleccionfinaltele, totaltele As Decimal
            retiro = txtRetiroEfectivoMostrador.Text
            recoleccionfinal = txtRecoleccionFinal.Text
            gasto1 = txtGasto1.Text
            gasto2 = txtGasto2.Text
            gasto3 = txtGasto3.Text
            totalgastos = txtTotalGastos.Text
            totalmostrador = txtTotalRecoleccionMostrador.Text
            retirotele = txtEfectivoTelemarketing.Text
            recoleccionfinaltele = txtRecoleccionFinalTelemarketing.Text
            totaltele = txtTotalCorteTelemarketing.Text


            ' Amounts are concatenated as numbers. The observations are trimmed, uppercased and
            ' passed through MySqlHelper.EscapeString before going between quotes. fechaalta comes
            ' from txtFecha, which ObtieneSucursal filled from the server date.
            cnx.manipuladorDatos(" INSERT INTO hojacortevirtual SET  id_caja=" & IDCaja & ", id_sucursal=" & IDSucursal & ", id_usuariocoordinador=" & id_usuariocoordinador & ", id_usuariocajero=" & id_usuariocajero & ", fechaalta='" & funciones.ConvertirFechaHoraaMysql(txtFecha.Text) & "', retiroefectivomostrador=" & retiro & ", recoleccionfinalmostrador=" & recoleccionfinal & ", gasto1=" & gasto1 & ", gasto2=" & gasto2 & ", gasto3=" & gasto3 & ", totalgastos=" & totalgastos & ", totalrecoleccionmostrador=" & totalmostrador & ", retiroefectivotelemarketing=" & retirotele & ", recoleccionfinaltelemarketing=" & recoleccionfinaltele & ", totalcortetelemarketing=" & totaltele & ", observaciones = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtObservaciones.Text.ToUpper.Trim) & "'" & vbNewLine & "; ", True)
            ShowMessage.ShowMsg("Se autorizó exitosamente la hoja de corte virtual.", ShowMsgImage.Info)
            ' Reloading after the insert finds the new row, so the form switches to read-only for
            ' the rest of the day.
            Limpiar()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Name, "Guardar")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Guardar")
            ShowMessage.ShowMsg("No se pudo guardar la hoja de corte virtual, verifique que todos los importes estén capturados.", ShowMsgImage.Alert, "LanneNex")
            ' Undoes the lock-down applied by the second-attempt path of TSGuardar_Click, so the
            ' user can correct the amounts and try again.
            Me.ControlBox = True
            TSGuardar.Enabled = True
            TSSalir.Enabled = True
            botoncancelar = True
            Habilitar(True)
        End Try
    End Sub

    ''' <summary>
    ''' Every amount box routes its keystrokes here. Each key passes through the TAB, SoloUnPunto
    ''' and SoloNumeros helpers in that order, and the current text is given so the decimal point
    ''' rule can see what is already typed.
    ''' </summary>
    Private Sub keypress(ByVal cajaTexto As TextBox, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloUnPunto(cajaTexto.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Compares the three typed totals with movement sums from cajamovimiento for the branch's open
    ''' cash box of today (status 1, corte 0). retiroM sums tipoventa 1 with movement type 1,
    ''' retiroR sums tipoventa 2 with movement type 1, and gasto sums tipoventa 1 with movement type
    ''' 5. A NULL sum becomes 0. With no open box the query returns no row and the method returns
    ''' False without any message.
    ''' </summary>
    Private Function ValidarDiferencias() As Boolean
        Try

            Dim totalretiromostrador, totalretirogastos, totalmostrador, totalgastos, totaltele, totalretirotele As Decimal
            ' Read by implicit conversion, so these three totals must already hold numbers.
            ' TSGuardar_Click reaches this only after ValidarTotales.
            totalmostrador = txtTotalRecoleccionMostrador.Text
            totalgastos = txtTotalGastos.Text
            totaltele = txtTotalCorteTelemarketing.Text
            totalretiromostrador = 0
            totalretirogastos = 0
            totalretirotele = 0
            Dim contador = ""
            Dim dt As DataTable
            dt = cnx.DataTable("SELECT 
	(SELECT 
		IF(SUM(cm.cantidad) IS NULL, 0, SUM(cm.cantidad))
	FROM cajamovimiento cm
            WHERE cm.id_caja = c.id_caja And cm.id_cajasucursal = c.id_sucursal And cm.status = 1
	AND cm.id_sucursal = c.id_sucursal AND cm.id_tipoventa = 1 AND id_tipomovimientocaja = 1) AS retiroM,
	(SELECT 
		IF(SUM(cm.cantidad) IS NULL, 0, SUM(cm.cantidad))
	FROM cajamovimiento cm
            WHERE cm.id_caja = c.id_caja And cm.id_cajasucursal = c.id_sucursal And cm.status = 1
	AND cm.id_sucursal = c.id_sucursal AND cm.id_tipoventa = 2 AND id_tipomovimientocaja = 1) AS retiroR,
	IFNULL((SELECT 
				IF(SUM(cm.cantidad) IS NULL, 0, SUM(cm.cantidad))
			FROM cajamovimiento cm
            WHERE cm.id_caja = c.id_caja And cm.id_cajasucursal = c.id_sucursal And cm.status = 1
			AND cm.id_sucursal = c.id_sucursal AND cm.id_tipoventa = 1 AND id_tipomovimientocaja = 5),
		0) AS gasto
FROM caja c
WHERE DATE(c.fechaalta) = '" & funciones.ConvertirFechaaMysql(Date.Now) & "' AND c.id_sucursal = " & IDSucursal & "
AND c.status = 1 AND c.corte = 0
LIMIT 0 , 1;")
            If dt.Rows.Count > 0 Then

                totalretiromostrador = dt.Rows(0)("retiroM")
                totalretirogastos = dt.Rows(0)("gasto")
                totalretirotele = dt.Rows(0)("retiroR")

                ' Builds a comma-separated list of the areas that differ. Example: a counter total
                ' of 1500 against a movement sum of 1450, with the other totals matching, gives
                ' just "MOSTRADOR". Telemarketing is compared here whatever validartelemarketing
                ' holds.
                If totalmostrador <> totalretiromostrador Then
                    contador = "MOSTRADOR"
                End If
                If totalgastos <> totalretirogastos Then
                    If contador = "" Then
                        contador = "GASTO"
                    Else
                        contador = contador & ", GASTO"
                    End If
                End If
                If totaltele <> totalretirotele Then
                    If contador = "" Then
                        contador = "TELEMARKETING"
                    Else
                        contador = contador & ", TELEMARKETING"
                    End If
                End If

                If contador <> "" Then
                    ShowMessage.ShowMsg("Existen diferencias en: " & contador & ", favor de verificar, solo cuentas con 1 intento.")
                    ' Any difference writes today's date with a count of 1 into the attempt
                    ' counter. The next click then takes the locked path in TSGuardar_Click and
                    ' skips this comparison.
                    cnx.manipuladorDatos("update configuracionesauditoria set valor = '" & funciones.ConvertirFechaaMysql(Date.Now) & ",1' where configuracion like '%CONTADOR INTENTOS HOJA CORTE VIRTUAL%'", False)
                    Return False
                Else
                    Return True
                End If
            End If

            Return False

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ValidarDiferencias")
        End Try
    End Function
    Private Sub FormHojaCorte_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtObservaciones.AccessibleName = "1"
        Limpiar()
    End Sub
    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalRecoleccionMostrador.KeyPress, txtTotalGastos.KeyPress, txtTotalCorteTelemarketing.KeyPress, txtRetiroEfectivoMostrador.KeyPress, txtRecoleccionFinal.KeyPress, txtRecoleccionFinalTelemarketing.KeyPress, txtGasto3.KeyPress, txtGasto2.KeyPress, txtGasto1.KeyPress, txtEfectivoTelemarketing.KeyPress
        keypress(DirectCast(sender, TextBox), e)
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim fecha As Date
        Dim textosplit() As String
        Dim contadorIntentos As String = ""

        ' The setting's text is converted implicitly to Boolean and stored for ValidarTotales and
        ' the zero check below.
        validartelemarketing = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'HOJA CORTE VALIDAR TELEMARKETING';")
        funciones.RecorrerControles(Me, True)

        ' When the shared validar flag is set after RecorrerControles runs, the flag is cleared
        ' and this click does nothing more.
        If validar Then
            validar = False
        Else
            Dim totalmostrador, totaltele As Decimal
            ' The zero checks only run when both totals parse. The counter total is checked first,
            ' and the telemarketing total only matters when that setting is on.
            If Decimal.TryParse(txtTotalRecoleccionMostrador.Text, totalmostrador) And Decimal.TryParse(txtTotalCorteTelemarketing.Text, totaltele) Then
                If totalmostrador = 0 Then
                    ShowMessage.ShowMsg("Es necesario capturar el total de recolección mostrador.", ShowMsgImage.Alert, "LanneNex")
                    txtTotalRecoleccionMostrador.Focus()
                    Exit Sub
                ElseIf validartelemarketing And totaltele = 0 Then
                    ShowMessage.ShowMsg("Es necesario capturar el total de telemarketing.", ShowMsgImage.Alert, "LanneNex")
                    txtTotalCorteTelemarketing.Focus()
                    Exit Sub
                End If
            End If

            If Not ValidarTotales() Then Exit Sub
            Dim totalgasto As Decimal
            ' A zero expenses total needs explicit confirmation. Answering No stops the save with
            ' the form unchanged.
            If Decimal.TryParse(txtTotalGastos.Text, totalgasto) Then
                If totalgasto = 0 Then
                    If ShowMessage.ShowMsg("NO SE HA CAPTURADO GASTOS, ¿ESTO ES CORRECTO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then Exit Sub
                End If
            End If

            ' The counter is stored as "<date>,<count>" in one configuracionesauditoria value. The
            ' date part tells which day the count belongs to.
            contadorIntentos = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion LIKE '%CONTADOR INTENTOS HOJA CORTE VIRTUAL%'")

            textosplit = contadorIntentos.Split(","c)

            If textosplit.Length > 0 Then
                fecha = CDate(textosplit(0))
                Dim intentos As Short = CShort(textosplit(1))
                ' A counter left from another day is reset to today with a count of 0 and read
                ' back, so the first save of each day starts with a fresh attempt.
                If Date.Parse(fecha) <> CDate(Date.Now.ToShortDateString) Then
                    cnx.manipuladorDatos("update configuracionesauditoria set valor = '" & funciones.ConvertirFechaaMysql(Date.Now) & ",0' where configuracion like '%CONTADOR INTENTOS HOJA CORTE VIRTUAL%'", False)
                    contadorIntentos = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion LIKE '%CONTADOR INTENTOS HOJA CORTE VIRTUAL%'")
                    textosplit = contadorIntentos.Split(","c)
                    fecha = textosplit(0)
                    intentos = textosplit(1)
                End If

                ' Count 0 is the first attempt. The totals must match the cash box movements, and
                ' after a Yes the amounts are frozen and PanelDetalles opens for observations.
                ' Answering No leaves the form as it was.
                If Date.Parse(fecha) = CDate(Date.Now.ToShortDateString) And Short.Parse(intentos) = 0 Then
                    If Not ValidarDiferencias() Then
                        Exit Sub
                    End If

                    If ShowMessage.ShowMsg("¿DESEA AUTORIZAR LA HOJA DE CORTE VIRTUAL?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                        PanelDetalles.Visible = True
                        botoncancelar = True
                        txtObservaciones.Focus()

                        txtRetiroEfectivoMostrador.Enabled = False
                        txtRecoleccionFinal.Enabled = False
                        txtGasto1.Enabled = False
                        txtGasto2.Enabled = False
                        txtGasto3.Enabled = False
                        txtTotalGastos.Enabled = False
                        txtTotalRecoleccionMostrador.Enabled = False
                        txtEfectivoTelemarketing.Enabled = False
                        txtRecoleccionFinalTelemarketing.Enabled = False
                        txtTotalCorteTelemarketing.Enabled = False
                    End If
                ElseIf Date.Parse(fecha) = CDate(Date.Now.ToShortDateString) And Short.Parse(intentos) = 1 Then
                    ControlBox = False
                    TSGuardar.Enabled = False
                    TSSalir.Enabled = False
                    botoncancelar = False
                    PanelDetalles.Visible = True
                    txtObservaciones.Focus()

                    txtRetiroEfectivoMostrador.Enabled = False
                    txtRecoleccionFinal.Enabled = False
                    txtGasto1.Enabled = False
                    txtGasto2.Enabled = False
                    txtGasto3.Enabled = False
                    txtTotalGastos.Enabled = False
                    txtTotalRecoleccionMostrador.Enabled = False
                    txtEfectivoTelemarketing.Enabled = False
                    txtRecoleccionFinalTelemarketing.Enabled = False
                    txtTotalCorteTelemarketing.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both authorizations must succeed in order, coordinator first and then cashier or
    ''' coordinator, before Guardar runs. A refusal at either step stops before the insert,
    ''' re-enables the toolbar and the amount fields, and restores botoncancelar.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        PanelDetalles.Visible = False
        If Autorizar("COORDINADOR") Then
            If Autorizar("CAJERO-COORDINADOR") Then
                Guardar()
            Else
                TSGuardar.Enabled = True
                TSSalir.Enabled = True
                botoncancelar = True
                txtRetiroEfectivoMostrador.Enabled = True
                txtRecoleccionFinal.Enabled = True
                txtGasto1.Enabled = True
                txtGasto2.Enabled = True
                txtGasto3.Enabled = True
                txtTotalGastos.Enabled = True
                txtTotalRecoleccionMostrador.Enabled = True
                txtEfectivoTelemarketing.Enabled = True
                txtRecoleccionFinalTelemarketing.Enabled = True
                txtTotalCorteTelemarketing.Enabled = True
            End If
        Else
            TSGuardar.Enabled = True
            TSSalir.Enabled = True
            botoncancelar = True
            txtRetiroEfectivoMostrador.Enabled = True
            txtRecoleccionFinal.Enabled = True
            txtGasto1.Enabled = True
            txtGasto2.Enabled = True
            txtGasto3.Enabled = True
            txtTotalGastos.Enabled = True
            txtTotalRecoleccionMostrador.Enabled = True
            txtEfectivoTelemarketing.Enabled = True
            txtRecoleccionFinalTelemarketing.Enabled = True
            txtTotalCorteTelemarketing.Enabled = True
        End If
    End Sub
End Class
