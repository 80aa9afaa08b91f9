Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient


Public Class FormChecadorSucursal
    Private cnx As ClassConexion = New ClassConexion
    Private funciones As ClassFunciones = New ClassFunciones
    Private huella As ClassHuella = New ClassHuella

    Dim lectorhuella As Boolean = False

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the LECTOR_HUELLA setting once at load and uses the result of devolverRegistro as a
    ''' yes/no flag: when it is set, employees identify by user name plus fingerprint, otherwise by
    ''' user name plus password. The date label uses the server's date, not the local clock, and
    ''' shows it as weekday, day, month name and year.
    ''' </summary>
    Private Sub frmRelojChecador_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lectorhuella = cnx.devolverRegistro(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'LECTOR_HUELLA' AND valor = 1;")

        Dim fecha As Date = cnx.DevolverCAMPO(Me.Name, "select current_date()")
        lblFecha.Text = Format(fecha, "dddd, dd") & " de " & Format(fecha, "MMMM") & " de " & Format(fecha, "yyyy")
        funciones.Centrar(panelBienvenido)

        ' Shown repeats this and also hides the password label; both must agree with lectorhuella
        ' because Registrarse decides whether to check the password by looking at
        ' txtPassword.Visible.
        txtPassword.Visible = Not lectorhuella
    End Sub

    Private Sub tHora_Tick(sender As Object, e As EventArgs) Handles tHora.Tick
        ' The clock label is refreshed on every tick from the server's NOW() in 12-hour form with
        ' AM/PM, so it matches the time recorded by the INSERT and UPDATE statements.
        lblHora.Text = cnx.DevolverCAMPO(Me.Name, "SELECT DATE_FORMAT(NOW(),'%h:%i %p') AS hora;")
    End Sub
    ''' <summary>
    ''' Resets the form after every check-in attempt and reloads today's log. While the welcome
    ''' panel is showing, focus goes to the close button rather than the user box.
    ''' </summary>
    Public Sub limpiar()
        txtUsuario.Text = ""
        txtPassword.Text = ""

        llenarGridRegistro()

        If panelBienvenido.Visible Then
            btnCerrar.Focus()
        Else
            txtUsuario.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Builds the general notice text from type-1 notices that are active and whose date range
    ''' covers today. Each one adds its title, a line break, its text, a period and a blank line;
    ''' with no rows the box is emptied.
    ''' </summary>
    Sub avisoGeneral()
        Dim rsv As MySqlDataReader
        Dim sFinal = ""

        rsv = cnx.consulta("SELECT titulo,aviso FROM aviso WHERE status = 1 AND tipo = 1 AND CURRENT_DATE() BETWEEN fecha_inicio AND fecha_fin; ")
        If rsv.HasRows Then
            Do While rsv.Read
                sFinal = sFinal & rsv.GetValue(0) & vbNewLine & rsv.GetValue(1) & "." & vbNewLine & vbNewLine
            Loop
        End If
        rsv.Close()
        cnx.Desconecta()
        txtAvisos.Text = sFinal
    End Sub
    ''' <summary>
    ''' Shows an employee's personal notices in a popup and, once the popup is accepted, marks them
    ''' as read. A detail row with quitar = 0 is shown on every check while the notice is in its
    ''' date range; one with quitar = 1 is shown only until leido becomes 1.
    ''' </summary>
    Sub avisoPersonal(sidempleado As String, sidempleadosucursal As String)
        Dim rsv As MySqlDataReader
        Dim sFinal = ""

        rsv = cnx.consulta(" SELECT titulo,aviso" & _
                            " FROM aviso a" & _
                            " INNER JOIN aviso_detalle ad ON ad.id_aviso = a.id_aviso" & _
                            " AND ad.id_avisosucursal = a.id_sucursal " & _
                            " WHERE ad.id_empleado = '" & sidempleado & "'" & _
                            " AND ad.id_empleadosucursal='" & sidempleadosucursal & "'" & _
                            " AND ad.status = 1" & _
                            " AND a.status = 1" & _
                                       " AND a.tipo = 2 " & _
                                       " AND CURRENT_DATE() BETWEEN a.fecha_inicio AND a.fecha_fin" & _
                                       " AND ((ad.quitar = 1 AND leido = 0)" & _
                                       " OR ad.quitar = 0);")

        If rsv.HasRows Then
            Do While rsv.Read
                sFinal = sFinal & rsv.GetValue(0) & vbNewLine & rsv.GetValue(1) & vbNewLine & vbNewLine
            Loop
        End If
        rsv.Close()
        cnx.Desconecta()

        ' A blank result shows no popup and leaves leido untouched.
        If Trim(sFinal).Length > 0 Then
            If ShowMessage.ShowMsg("¡AVISOS!", "" & sFinal & "", ShowMsgButtons.OkOnly) = Windows.Forms.DialogResult.OK Then
                ' The update matches on employee, branch, today's date range and leido = 0, and
                ' stamps the read time with the server's NOW().
                cnx.manipuladorDatos(" UPDATE aviso_detalle ad" & _
                                " INNER JOIN aviso a ON (a.id_aviso = ad.id_aviso" & _
                                " AND ad.id_avisosucursal = a.id_sucursal) " & _
                                " SET ad.leido = 1" & _
                                ", ad.fechaleido = NOW()" & _
                                " WHERE ad.id_empleado = '" & sidempleado & "'" & _
                                " AND ad.id_empleadosucursal='" & sidempleadosucursal & "'" & _
                                " AND CURRENT_DATE() BETWEEN a.fecha_inicio AND a.fecha_fin" & _
                                " AND ad.leido = 0 ", False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows a photo, name and birthday greeting on the welcome panel and returns True, or False if
    ''' anything throws. The birthday test compares the whole date with today, year included.
    ''' </summary>
    Public Function mostrarimagen(ByVal imagen As Array, ByVal nombre As String, ByVal cumpleanos As String)
        Try
            Dim dFechahoy As Date = cnx.DevolverCAMPO(Me.Name, "SELECT CURRENT_DATE();")
            ' Turns off the cross-thread check so these controls can be set from a thread other
            ' than the UI thread.
            CheckForIllegalCrossThreadCalls = False
            If imagen IsNot DBNull.Value Then
                foto.Image = funciones.Bytes_Imagen(imagen)
            Else
                foto.Image = My.Resources.perfil
            End If
            lblNombre.Text = nombre
            If dFechahoy = CDate(cumpleanos) Then
                lblCumple.Text = "¡ FELIZ CUMPLEAÑOS !"
            Else
                lblCumple.Text = ""
            End If
            panelBienvenido.Visible = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Rem el campo TIPO indica si es ENTRADA o SALIDA, la entrada se muestra de color verde, la salida de color amarillo
    Sub llenarGridRegistro()
        ' Today's log is one query with three groups sorted by grupo and then orden descending:
        ' entries, newest asistencia id first (grupo 1); a single all-null row used as a blank
        ' separator (grupo 2); and exits, newest exit time first (grupo 3). The outer ORDER BY is
        ' the one that sets the final order.
        Try
            dtgRegistro.DataSource = cnx.DataTable("SELECT empleado, tipo, hora, retardo FROM ((SELECT CONCAT(e.apellido,' ',e.nombre) AS empleado, 'ENTRADA' AS tipo, TIME(hora_entrada) AS hora, IF(retardo =1,'SI','') AS retardo, 1 AS grupo, id_asistencia AS orden " & _
                                                   " FROM asistencias a " & _
                                                   " INNER JOIN empleados e ON e.id_empleado = a.id_empleado AND e.id_sucursal = a.id_empleadosucursal  " & _
                                                   " WHERE a.status = 1 AND e.status = 1 AND DATE(a.fechaalta) = DATE(NOW())" & _
                                                   " ORDER BY id_asistencia DESC)" & _
                                                   " UNION " & _
                                                   "(SELECT null AS empleado, null AS tipo, null AS hora, null AS retardo, 2 AS grupo, 0 AS orden)" & _
                                                   " UNION " & _
                                                   "(SELECT CONCAT(e.apellido,' ',e.nombre) AS empleado, 'SALIDA' AS tipo, TIME(hora_salida) AS hora , null AS retardo, 3 AS grupo, UNIX_TIMESTAMP(hora_salida) AS orden FROM asistencias a" & _
                                                   " INNER JOIN empleados e ON (e.id_empleado = a.id_empleado AND e.id_sucursal = a.id_empleadosucursal) " & _
                                                   " WHERE a.status = 1 AND e.status = 1 AND DATE(a.fechaalta) = DATE(NOW()) AND hora_salida IS NOT NULL " & _
                                                   " ORDER BY hora_salida DESC)) t ORDER BY grupo, orden DESC")

            ' The all-null separator row is skipped by the DBNull test. ENTRADA rows turn light
            ' green and SALIDA rows light yellow.
            For Each row In dtgRegistro.Rows
                If row.cells("tipo").value IsNot DBNull.Value Then
                    If row.CELLS("TIPO").VALUE = "ENTRADA" Then
                        row.DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf row.CELLS("TIPO").VALUE = "SALIDA" Then
                        row.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    End If
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarGridRegistro")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the control is empty, meaning the caller must stop. It also moves focus to
    ''' that control and shows the message. A control holding only spaces counts as empty.
    ''' </summary>
    Public Function Validaciones(control As Control, mensaje As String, alerta As ShowMsgImage) As Boolean
        If Trim(control.Text).Length > 0 Then
            Return False
        Else
            control.Focus()
            ShowMessage.ShowMsg(mensaje, alerta)
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns the late flag, 1 or 0, as stored in asistencias.retardo. The tolerance in minutes,
    ''' rowe(5), is split into hours and minutes and parsed as a TimeSpan. For example, 75 gives 1
    ''' hour and 15 minutes, so "01:15". With a start time, rowe(2), of 09:00, a check at 09:20 is
    ''' late only if the tolerance is under 20 minutes.
    ''' </summary>
    Private Function Tolerancia(fechahoy As Date, rowe As DataRow) As Integer
        Dim horas As Integer = 0
        Dim minutos As Integer = 0
        horas = Math.DivRem(rowe(5), 60, minutos)
        Dim retardoenminutos = TimeSpan.Parse(String.Format("{0:00}:{1:00}", horas, minutos))

        Dim qSelect As String = "SELECT * FROM asistencias WHERE id_empleado = '" & rowe(0) & "' AND id_empleadosucursal='" & rowe(1) & "' " & _
            "AND DATE(fechaalta) = DATE(NOW()) AND status = 1;"

        ' Lateness is judged only for the first record of the day; if any active record already
        ' exists today, the result is 0.
        If cnx.devolverRegistro(Me.Name, qSelect) = False Then
            If fechahoy.TimeOfDay > (CType(rowe(2), TimeSpan) + retardoenminutos) Then
                Return 1
            End If
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Records an entry for the employee in rowe. If a record from an earlier day was never closed,
    ''' that record first gets the current time as its exit, stamped by this branch (IDSucursal),
    ''' and then today's entry is inserted. Both branches insert the same columns, including
    ''' horasxcubrir from rowe(9).
    ''' </summary>
    Private Sub ChecarEntrada(rowe As DataRow, horarioEntrada As String, horarioSalida As String, descanso As Integer, retardo As Integer)

        '------------------------------------- CODIGO PARA CERRAR EL REGISTRO DE UN DIA ANTERIOR -------------------------------------
        If cnx.devolverRegistro(Me.Name, "SELECT * FROM asistencias WHERE id_empleado = '" & rowe(0) & "' AND id_empleadosucursal = '" & rowe(1) & "' " & _
            " AND DATE(fechaalta) < DATE(NOW()) AND status = 1 AND hora_salida IS NULL LIMIT 1;") Then

            cnx.manipuladorDatos("UPDATE asistencias SET hora_salida = NOW(), actualizacion = NOW(), id_sucursalactualiza = '" & IDSucursal & "' " & _
                " WHERE id_empleado = '" & rowe(0) & "' AND id_empleadosucursal = '" & rowe(1) & "' " & _
                "AND DATE(fechaalta) < DATE(NOW()) AND hora_salida IS NULL;", False)

            cnx.manipuladorDatos("INSERT INTO asistencias SET id_sucursal = '" & IDSucursal & "', id_empleado = '" & rowe(0) & "', id_empleadosucursal = '" & rowe(1) & "', " & _
           " hora_entrada = NOW(), horario_entrada = '" & horarioEntrada & "', " & " horario_salida = '" & horarioSalida & "',descanso = '" & descanso & "', " & _
           " retardo = '" & retardo & "',status = 1, fechaalta = NOW(), horasxcubrir = '" & rowe(9) & "';", False)

        Else
            cnx.manipuladorDatos("INSERT INTO asistencias SET id_sucursal = '" & IDSucursal & "', id_empleado = '" & rowe(0) & "', " & _
                                 "id_empleadosucursal = '" & rowe(1) & "', " & _
                                 " hora_entrada = now(), horario_entrada = '" & horarioEntrada & "', " & " horario_salida = '" & horarioSalida & "',descanso = '" & descanso & "', " & _
                                 "retardo = '" & retardo & "', " & _
                                 " status = 1, fechaalta = NOW(), horasxcubrir = '" & rowe(9) & "';", False)
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when today is the employee's rest day or a holiday, otherwise the descanso passed
    ''' in. diaHoy comes from MySQL DAYOFWEEK (1 = Sunday to 7 = Saturday) and is compared with the
    ''' rest day in rowe(4). A non-blank diaInhabil means today was found in dias_inhabiles.
    ''' </summary>
    Private Function ChecarDescanso(rowe As DataRow, descanso As Integer, diaHoy As Integer, diaInhabil As String) As Integer
        If diaHoy = rowe(4) Then
            descanso = 1
        End If
        If (Trim(diaInhabil).Length > 0) Then
            descanso = 1
        End If

        If descanso = 1 Then
            ' At most one pending rest day is added per employee per day; a second check on the
            ' same day finds the existing row and inserts nothing.
            If cnx.devolverRegistro(Me.Name, "SELECT id_descansospendiente FROM descansospendientes WHERE id_empleado = '" & rowe(0) & "' " & _
                                    "and id_empleadosucursal='" & rowe(1) & "' AND DATE(fechaalta) = DATE(NOW()) LIMIT 1;") = False Then

                cnx.manipuladorDatos("INSERT INTO descansospendientes SET id_empleado = '" & rowe(0) & "', " & _
                                     "id_empleadosucursal='" & rowe(1) & "', pendiente = 1, " & _
                                     "fechaalta = NOW(), status = 1, id_sucursal='" & IDSucursal & "';", False)
            End If
        End If
        Return descanso
    End Function
    ''' <summary>
    ''' Fills the welcome panel from the employee row, shows personal notices, and starts Timer,
    ''' whose tick hides the panel again.
    ''' </summary>
    Sub Ajustes(rowe As DataRow, texto As String)

        If rowe(6) IsNot DBNull.Value Then
            foto.Image = funciones.Bytes_Imagen(rowe(6))
        Else
            foto.Image = My.Resources.perfil
        End If

        lblNombre.Text = rowe(7)
        ' Takes characters 0-1 and 3-4 of the local date string to match the ddmm birthday in
        ' rowe(8). This only lines up when the current culture's short date begins with a
        ' two-digit day, a separator and a two-digit month.
        Dim diaMesHoy = Now.ToString.Substring(0, 2) & Now.ToString.Substring(3, 2)
        If diaMesHoy = rowe(8).ToString Then
            lblCumple.Text = "¡ FELIZ CUMPLEAÑOS !"
        Else
            lblCumple.Text = ""
        End If
        GroupBox3.Text = texto
        avisoPersonal(rowe(0), rowe(1))
        panelBienvenido.Visible = True
        Timer.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs the whole check-in or check-out for the typed user. It reads the server's time, weekday
    ''' and holiday once, finds the employee, then either inserts today's entry or, after
    ''' confirmation, closes today's open record.
    ''' </summary>
    Sub Registrarse()
        Dim dt As New DataTable("empleados")
        Dim sdentrada, sdsalida As String
        Dim descanso As Integer = 0
        Dim querySelect As String = ""
        Dim dFechahoy As Date = cnx.DevolverCAMPO(Me.Name, "SELECT current_timestamp()")
        Dim diaHoy As Integer = cnx.DevolverCAMPO(Me.Name, "SELECT dayofweek(now())")
        Dim diaInhabil As String = cnx.DevolverCAMPO(Me.Name, "SELECT dia FROM dias_inhabiles WHERE dia = CURDATE() AND status=1;")

        Dim minutosRetardo As Integer = 0
        Dim sOperacionConHuella As String = ""

        Try
            If Validaciones(txtUsuario, "INTRODUCE EL USUARIO, POR FAVOR.", ShowMsgImage.Alert) Then Exit Sub
            If txtPassword.Visible = True Then
                If Validaciones(txtPassword, "INTRODUCE LA CONTRASEÑA, POR FAVOR.", ShowMsgImage.Alert) Then Exit Sub
                ' The password is trimmed, escaped and compared as an MD5 hash in SQL. In
                ' fingerprint mode this condition is left out and the match is by user name alone.
                sOperacionConHuella = " AND u.password = MD5('" & MySqlHelper.EscapeString(Trim(txtPassword.Text)) & "') "
            End If

            ' Column positions used elsewhere: 0 id_empleado, 1 id_sucursal, 2 and 3 today's start
            ' and end times, 4 rest day, 5 tolerance minutes, 6 photo, 7 name, 8 ddmm birthday, 9
            ' horasxcubrir, 10 and 11 user keys. Today's schedule times come from horario_detalle
            ' column d1 to d7, chosen by diaHoy; horario_tipo 1 is the start time and 2 is the end
            ' time.
            querySelect = "SELECT e.id_empleado,e.id_sucursal, " & _
                "(SELECT hd.d" & diaHoy & " FROM horario_detalle hd WHERE hd.id_horario = h.id_horario AND hd.id_horariosucursal = h.id_sucursal AND hd.horario_tipo = 1 AND hd.status = 1 LIMIT 1) AS hora_entrada, " & _
                "(SELECT hd.d" & diaHoy & " FROM horario_detalle hd WHERE hd.id_horario = h.id_horario AND hd.id_horariosucursal = h.id_sucursal AND hd.horario_tipo = 2 AND hd.status = 1 LIMIT 1) AS hora_salida, " & _
                "e.diadescanso, h.min_tolerancia, e.image, e.nombre, " & _
                    "DATE_FORMAT(e.fechanacimiento,'%d%m') AS fechanacimiento, " & _
                "h.horasxcubrir, e.id_usuario, e.id_usuariosucursal " & _
                          "FROM empleados e  " & _
                          "INNER JOIN usuario u ON u.id_usuario = e.id_usuario AND u.id_sucursal = e.id_usuariosucursal " & _
                          "INNER JOIN horarios h ON (e.id_horario = h.id_horario) " & _
                          " WHERE  e.status = 1 AND u.usuario='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " & sOperacionConHuella & "LIMIT 1;"
            dt = cnx.DataTable(querySelect)

            ' LIMIT 1 means the loop body runs at most once.
            If dt.Rows.Count() > 0 Then
                For Each row In dt.Rows
                    sdentrada = funciones.ConvertirFechaHoraaMysql(row(2).ToString)
                    sdsalida = funciones.ConvertirFechaHoraaMysql(row(3).ToString)

                    If lectorhuella = True Then 'si esta activado el lector de huella, valida huella.
                        ' A failed fingerprint leaves the method with Exit Sub, so limpiar is not
                        ' called and the typed user name stays in the box.
                        If Not huella.validarHuella(row(10), row(11)) Then Exit Sub
                    End If

                    minutosRetardo = Tolerancia(dFechahoy, row)

                    ' With no open record for today, this is an entry. That includes an employee
                    ' who already checked out today, who gets a new entry with late flag 0.
                    If cnx.devolverRegistro(Me.Name, "SELECT * FROM asistencias WHERE id_empleado = '" & row(0) & "' AND id_empleadosucursal = '" & row(1) & "' " & _
                            " AND DATE(fechaalta) = DATE(NOW()) AND status = 1 AND hora_salida IS NULL LIMIT 1;") = False Then

                        descanso = ChecarDescanso(row, descanso, diaHoy, diaInhabil)
                        ChecarEntrada(row, sdentrada, sdsalida, descanso, minutosRetardo)

                        Ajustes(row, "¡BIENVENIDO!")
                    Else
                        ' With an open record for today, this is an exit, but only if the user
                        ' confirms; answering No just clears the form.
                        If ShowMessage.ShowMsg("SE REGISTRARÁ LA HORA DE SALIDA ¿ESTA SEGURO QUE DESEA HACERLO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            cnx.manipuladorDatos("UPDATE asistencias SET hora_salida = NOW(), actualizacion = NOW(), id_sucursalactualiza = '" & IDSucursal & "' " & _
                                                " WHERE id_empleado = '" & row(0) & "' " & " AND id_empleadosucursal = '" & row(1) & "' AND DATE(fechaalta) = DATE(NOW()) " & _
                                                "AND status = 1 AND hora_salida IS NULL ", False)

                            Ajustes(row, "QUE TENGA UN EXCELENTE DIA")

                        Else
                            limpiar()
                            Exit Sub
                        End If
                    End If
                Next
            Else
                ShowMessage.ShowMsg("LOS DATOS QUE SE INGRESAN NO SON CORRECTOS, " & vbNewLine & "INTENTE UNA VEZ MÁS POR FAVOR.", ShowMsgImage.Security)
                limpiar()
                Exit Sub
            End If
            limpiar()
        Catch ex As Exception
            ' Any exception is logged under this method name, and the form is not cleared.
            cnx.Log(ex.Message, Me.Name, "registrarse")
        End Try
    End Sub

    Private Sub txtUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles txtUsuario.KeyPress

        ' User name keystrokes are limited to letters and numbers, and TAB is applied to each key.
        Call funciones.LetrasyNumeros(e)
        funciones.TAB(e)
    End Sub
    Private Sub btnHuella_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Sets the prompt for the active identification mode, loads the general notices once, and
    ''' clears the form.
    ''' </summary>
    Private Sub frmRelojChecador_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        GroupBox1.Text = "INGRESE SU USUARIO Y CONTRASEÑA"
        txtPassword.Visible = Not lectorhuella
        lblPass.Visible = Not lectorhuella
        If lectorhuella = True Then
            GroupBox1.Text = "INGRESE SU USUARIO Y REGISTRE SU HUELLA"
        End If
        avisoGeneral()
        limpiar()
    End Sub

    ''' <summary>
    ''' Closes the welcome panel before the timer does, and stops the timer so it does not fire
    ''' later.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Timer.Enabled = False
        panelBienvenido.Visible = False
        limpiar()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        panelBienvenido.Visible = False
        txtUsuario.Focus()
        Timer.Enabled = False
    End Sub

    Private Sub frmRelojChecador_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' In fingerprint mode, Enter in the user box starts the check; in password mode, it is started
    ''' from the password box.
    ''' </summary>
    Private Sub txtUsuario_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUsuario.KeyDown
        If e.KeyCode = Keys.Enter Then
            If lectorhuella Then
                Registrarse()
            End If
        End If
    End Sub
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Registrarse()
        End If
    End Sub
    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
    End Sub

    Private Sub FormChecadorSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                TSSalir.PerformClick()

        End Select
    End Sub
End Class
