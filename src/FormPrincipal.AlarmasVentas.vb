' Keeps two in-memory lists of today's open orders for this branch, one for phone orders and one
' for counter orders, and plays a tone as orders flagged for later delivery near their delivery
' time. timerVentas_Tick drives the flow: it queries the database, drops cached tickets that are
' no longer returned, adds or refreshes tickets through the llenar helpers, and then moves each
' flagged ticket through alarm stages 1 to 3 by minutes remaining. The shared bAlarmaPendiente
' flag keeps the tone to once per tick. The class also animates a wait splash on a background
' worker, and on a configurable timer it opens FormPollosDisponibles on the single workstation
' whose IPv4 last octet matches the configuration.
Imports Microsoft.VisualBasic.PowerPacks
Imports WMPLib
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Mail
Imports Gma.QrCodeNet.Encoding

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs periodically. dtVentaTelefono and dtVentaMostrador persist between ticks, so any alarm
    ''' stage a ticket has reached is kept and each tick only moves it forward.
    ''' </summary>
    Private Sub timerVentas_Tick(sender As Object, e As EventArgs) Handles timerVentas.Tick
        Dim dt As New DataTable
        Dim dtMostrador As New DataTable
        Dim fechaActual As DateTime
        Dim fechaEntrega As DateTime
        Dim minutos As Integer = 0
        Dim isNuevaAlarma As Boolean = False

        ' Cleared at the start of every tick, so the helpers and the final check can play the tone
        ' once per tick rather than only once ever.
        bAlarmaPendiente = False

        Try
            ' Phone orders are those not passed through (PASOPOREL = 0), not charged, with
            ' Notebajes = 0 and due today, sorted by delivery time. The ticket is id_venta and
            ' id_sucursal joined by a hyphen, and the delivery time comes back as HH:mm:ss only.
            dt = cnx.DataTable("select concat(vt.id_venta, '-', vt.id_sucursal) as ticket, DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s') as fechaentrega, vt.PEDIDO_MAS_TARDE as pedido_mas_tarde " &
                              "from ventatmp vt " &
                              "Left Join cliente c ON (c.id_cliente = vt.id_cliente and c.id_sucursal = vt.id_clientesucursal) " &
                              "Left Join cliente_app c2 ON (c2.id_clienteremoto = vt.id_clienteremoto And c2.id_sucursal = vt.id_clientesucursal And vt.id_remoto is not null) " &
                              "inner Join sucursal s ON (s.id_sucursal = vt.id_sucursal) " &
                              "where vt.id_sucursalenvia = '" & IDSucursal & "' " &
                              "AND vt.status = 1 " &
                              "AND date(vt.FECHAENTREGA) = curdate() " &
                              "AND PASOPOREL = 0 " &
                              "and cobrado = 0 " &
                              "and vt.Notebajes = 0 " &
                              "order by vt.FECHAENTREGA asc;")

            ' Counter orders use the same columns but need PASOPOREL = 1 and have no Notebajes
            ' filter, so a ticket can move from the phone list to the counter list between ticks.
            dtMostrador = cnx.DataTable(" select concat(vt.id_venta,'-',vt.id_sucursal) as ticket, DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s') as fechaentrega, " &
                                         " vt.PEDIDO_MAS_TARDE as pedido_mas_tarde" &
                                         " from ventatmp vt " &
                                         " left join cliente c on (c.id_cliente=vt.id_cliente and c.id_sucursal = vt.id_clientesucursal) " &
                                         " inner join sucursal s on (s.id_sucursal=vt.id_sucursal) " &
                                         " where vt.id_sucursalenvia='" & IDSucursal & "' AND vt.status=1 AND " &
                                         " date(vt.FECHAENTREGA)=curdate() " &
                                         " AND PASOPOREL=1 and cobrado=0 order by vt.FECHAENTREGA asc;")

            ' Pruning runs before filling, so tickets that were charged or changed status leave
            ' the caches before new rows are compared against them.
            eliminarTicketsTelefono(dt)
            eliminarTicketsMostrador(dtMostrador)

            ' The current time comes from the database server rather than the local clock, and
            ' only as time of day. DateTime.Parse gives it and each delivery time today's date, so
            ' the difference ignores the date.
            fechaActual = DateTime.Parse(cnx.DevolverCAMPO("formPrincipal", "SELECT DATE_FORMAT(now(), '%H:%i:%s');"))

            For Each row As DataRow In dtMostrador.Rows

                fechaEntrega = DateTime.Parse(row.Item("fechaentrega"))

                ' Counts minute boundaries crossed. For example, now 14:05:40 and delivery
                ' 14:30:00 give 25, and a past-due delivery gives a negative value.
                minutos = DateDiff(DateInterval.Minute, fechaActual, fechaEntrega)

                llenarDtVentasMostrador(row.Item("ticket"), row.Item("fechaentrega"), row.Item("pedido_mas_tarde"), minutos)
            Next

            For Each row As DataRow In dt.Rows

                fechaEntrega = DateTime.Parse(row.Item("fechaentrega"))

                minutos = DateDiff(DateInterval.Minute, fechaActual, fechaEntrega)

                llenarDtVentasTelefono(row.Item("ticket"), row.Item("fechaentrega"), row.Item("pedido_mas_tarde"), minutos)
            Next

            ' Stages advance one step at a time and each step needs the previous stage: 0 to 1 at
            ' 21–30 minutes, 1 to 2 at 11–20, and 2 to 3 at 0–10. A row outside these windows, or
            ' one that skipped a window, keeps its stage here. diferencia is whatever the fill
            ' helper last stored and is not recomputed in this loop.
            For Each row As DataRow In dtVentaMostrador.Rows
                If (row.Item("pedido_mas_tarde") = 1) Then
                    If (row.Item("diferencia") >= 21 And row.Item("diferencia") <= 30 And row.Item("alarma") = 0) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 1
                    ElseIf (row.Item("diferencia") >= 11 And row.Item("diferencia") <= 20 And row.Item("alarma") = 1) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 2
                    ElseIf (row.Item("diferencia") >= 0 And row.Item("diferencia") <= 10 And row.Item("alarma") = 2) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 3
                    End If
                End If
            Next

            ' Applies the same stage rules to the phone cache.
            For Each row As DataRow In dtVentaTelefono.Rows
                If (row.Item("pedido_mas_tarde") = 1) Then
                    If (row.Item("diferencia") >= 21 And row.Item("diferencia") <= 30 And row.Item("alarma") = 0) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 1
                    ElseIf (row.Item("diferencia") >= 11 And row.Item("diferencia") <= 20 And row.Item("alarma") = 1) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 2
                    ElseIf (row.Item("diferencia") >= 0 And row.Item("diferencia") <= 10 And row.Item("alarma") = 2) Then
                        isNuevaAlarma = True
                        row.Item("alarma") = 3
                    End If
                End If
            Next

            ' Plays only if some stage advanced and no helper already played the tone during this
            ' tick.
            If (isNuevaAlarma = True And bAlarmaPendiente = False) Then
                PlayPedidoMasTarde()
                bAlarmaPendiente = True
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarDtVentasTelefono()")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a ticket to the phone cache, or refreshes it if it is already there. Each cache row
    ''' holds, in column order, the ticket, delivery time, later-delivery flag, minutes remaining
    ''' (diferencia) and alarm stage, and Rows.Add below relies on that order.
    ''' </summary>
    Private Sub llenarDtVentasTelefono(ticket As String, fechaentrega As String, pedido_mas_tarde As Integer, iPasoMasTarde As Integer)
        Dim isTicketExistente As Boolean = False
        Dim dtVentas As DataTable

        Try
            dtVentas = dtVentaTelefono
            With dtVentas
                For Each row As DataRow In .Rows
                    If (row.Item("ticket") = ticket) Then
                        isTicketExistente = True

                        'Este proceso es para cuando pedido_mas_tarde cambio de 0 a 1 y sigue vivo el ticket en este panel
                        If (pedido_mas_tarde = 1) Then
                            ' Minutes remaining are refreshed only for flagged tickets. An
                            ' unflagged cached ticket keeps the value stored when it was first
                            ' added.
                            row.Item("diferencia") = iPasoMasTarde

                            ' A cached ticket still at stage 0 jumps straight to the stage for its
                            ' window, so a ticket flagged late skips the earlier stages. For
                            ' example, 15 minutes left sets stage 2, and 5 or a negative value
                            ' sets stage 3. The first window applies only when the cached row was
                            ' stored with the flag at 0.
                            If (iPasoMasTarde >= 21 And iPasoMasTarde <= 30 And row.Item("alarma") = 0 And row.Item("pedido_mas_tarde") = 0) Then
                                row.Item("alarma") = 1
                            ElseIf (iPasoMasTarde >= 11 And iPasoMasTarde <= 20 And row.Item("alarma") = 0) Then
                                row.Item("alarma") = 2
                            ElseIf (iPasoMasTarde <= 10 And row.Item("alarma") = 0) Then
                                row.Item("alarma") = 3
                            End If
                        End If

                        Exit For
                    End If
                Next

                If Not (isTicketExistente) Then
                    ' New tickets start at stage 0. If their minutes fall in a window, the tick's
                    ' stage loop can move them to a stage in the same tick.
                    .Rows.Add(ticket, fechaentrega, pedido_mas_tarde, iPasoMasTarde, 0)

                    ' A newly seen flagged ticket plays the tone at once, and setting
                    ' bAlarmaPendiente stops the end-of-tick check from playing it again.
                    If (pedido_mas_tarde = 1 And bAlarmaPendiente = False) Then
                        PlayPedidoMasTarde()
                        bAlarmaPendiente = True
                    End If
                Else
                    ' Existing tickets leave here and skip the reassignment below, because their
                    ' row was edited in place in the shared table.
                    Exit Sub
                End If

                dtVentaTelefono = dtVentas
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarDtVentasTelefono()")
        End Try
    End Sub

    ''' <summary>
    ''' Counter-cache twin of llenarDtVentasTelefono, with the same rules applied to
    ''' dtVentaMostrador.
    ''' </summary>
    Private Sub llenarDtVentasMostrador(ticket As String, fechaentrega As String, pedido_mas_tarde As Integer, iPasoMasTarde As Integer)
        Dim isTicketExistente As Boolean = False
        Dim dtVentas As DataTable

        Try
            dtVentas = dtVentaMostrador
            With dtVentas
                For Each row As DataRow In .Rows
                    If (row.Item("ticket") = ticket) Then
                        isTicketExistente = True

                        'Este proceso es para cuando pedido_mas_tarde cambio de 0 a 1 y sigue vivo el ticket en este panel
                        If (pedido_mas_tarde = 1) Then
                            row.Item("diferencia") = iPasoMasTarde

                            If (iPasoMasTarde >= 21 And iPasoMasTarde <= 30 And row.Item("alarma") = 0 And row.Item("pedido_mas_tarde") = 0) Then
                                row.Item("alarma") = 1
                            ElseIf (iPasoMasTarde >= 11 And iPasoMasTarde <= 20 And row.Item("alarma") = 0) Then
                                row.Item("alarma") = 2
                            ElseIf (iPasoMasTarde <= 10 And row.Item("alarma") = 0) Then
                                row.Item("alarma") = 3
                            End If
                        End If

                        Exit For
                    End If
                Next

                If Not (isTicketExistente) Then
                    .Rows.Add(ticket, fechaentrega, pedido_mas_tarde, iPasoMasTarde, 0)

                    If (pedido_mas_tarde = 1 And bAlarmaPendiente = False) Then
                        PlayPedidoMasTarde()
                        bAlarmaPendiente = True
                    End If
                Else
                    Exit Sub
                End If

                dtVentaMostrador = dtVentas
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarDtVentasMostrador()")
        End Try
    End Sub

    ''' <summary>
    ''' Removes from the phone cache every ticket that is absent from the freshly queried table dt.
    ''' </summary>
    Private Sub eliminarTicketsTelefono(dt As DataTable)
        Dim foundRows() As DataRow

        Try
            ' Walks backwards so that RemoveAt does not shift the rows still to be visited.
            For index As Integer = dtVentaTelefono.Rows.Count - 1 To 0 Step -1
                ' Uses a DataTable.Select string filter on the ticket. Zero matches means the
                ' ticket has left the query results.
                foundRows = dt.Select("ticket = '" & dtVentaTelefono.Rows(index).Item("ticket") & "'")
                If (foundRows.Length <= 0) Then
                    dtVentaTelefono.Rows.RemoveAt(index)
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "eliminarTicketsTelefono()")
        End Try
    End Sub

    ''' <summary>
    ''' Counter-cache twin of eliminarTicketsTelefono.
    ''' </summary>
    Private Sub eliminarTicketsMostrador(dt As DataTable)
        Dim foundRows() As DataRow

        Try
            For index As Integer = dtVentaMostrador.Rows.Count - 1 To 0 Step -1
                foundRows = dt.Select("ticket = '" & dtVentaMostrador.Rows(index).Item("ticket") & "'")
                If (foundRows.Length <= 0) Then
                    dtVentaMostrador.Rows.RemoveAt(index)
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "eliminarTicketsMostrador()")
        End Try
    End Sub

    Private Sub PlayPedidoMasTarde()
        ' Background mode returns at once, so the timer tick is not held up while the tone plays.
        My.Computer.Audio.Play(My.Resources.tono_mas_tarde, AudioPlayMode.Background)

    End Sub

    ''' <summary>
    ''' Keeps a wait splash animated until another part of the program sets the shared finProceso
    ''' flag or the worker is cancelled.
    ''' </summary>
    Private Sub bgwEspera_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwEspera.DoWork
        Dim i As Integer
        Dim iTimer As Integer = 10000

        Try
            Funciones.invocarSplashEspera()

            SplashScreen1.ProgressBar1.Value = 0

            While SplashScreen1.ProgressBar1.Value = 0
                ' Increment clamps at the bar's maximum, so this loop fills the bar, and the reset
                ' below restarts the animation on each pass.
                For i = 0 To iTimer
                    SplashScreen1.ProgressBar1.Increment(i)
                Next
                SplashScreen1.ProgressBar1.Value = 0

                'Cuando se actualiza el ticket lo llena y pon el valor de finproceso global en true
                If finProceso = True Then
                    ' A non-zero value also ends the While condition, though Exit While leaves
                    ' immediately anyway.
                    SplashScreen1.ProgressBar1.Value = 1
                    Funciones.quitarSplashEspera()
                    e.Cancel = True
                    Exit While
                End If
                ' Cancellation support is switched on inside the work loop, before
                ' CancellationPending is read.
                bgwEspera.WorkerSupportsCancellation = True
                If bgwEspera.CancellationPending Then
                    e.Cancel = True
                    Funciones.quitarSplashEspera()
                    Exit While
                End If
            End While
            ' Clears the flag however the loop ended, so the next wait starts with it unset.
            finProceso = False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "bgwEspera_DoWork()")
        End Try
    End Sub

    ''' <summary>
    ''' Opens FormPollosDisponibles modally only when each check passes in order: the branch's
    ''' usapantalla is "0", the SOLICITA POLLO setting is enabled, the time is within the configured
    ''' window, and this machine is the configured screen.
    ''' </summary>
    Private Sub solicitaPollo()
        Dim ip As String = ""
        Dim solicitudActiva As String
        Dim pantalla As String
        Dim horaInicio As Date
        Dim horaFin As Date
        Dim horaActual As Date
        Dim usaPantalla As String
        Dim sql As String

        Try
            sql = "SELECT usapantalla FROM sucursal WHERE id_sucursal = " & IDSucursal & ";"
            usaPantalla = cnx.DevolverCAMPO(Me.Name, sql)

            If usaPantalla <> "0" Then
                Exit Sub
            End If

            sql = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'SOLICITA POLLO';"
            ' The setting is stored as "flag/screen", for example "1/45". Flag "1" enables
            ' requests, and 45 is matched against the last octet of this machine's IPv4 address.
            ' The value is queried once for each part.
            solicitudActiva = cnx.DevolverCAMPO(Me.Name, sql).Split("/").GetValue(0)
            pantalla = cnx.DevolverCAMPO(Me.Name, sql).Split("/").GetValue(1)

            If solicitudActiva <> "1" Then
                Exit Sub
            End If

            sql = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'INTERVALO TIEMPO SOLICITA POLLO';"
            ' The window is stored as "start/end" times, and each part is converted implicitly to
            ' Date.
            horaInicio = cnx.DevolverCAMPO(Me.Name, sql).Split("/").GetValue(0)
            horaFin = cnx.DevolverCAMPO(Me.Name, sql).Split("/").GetValue(1)
            horaActual = Now()

            ' Round-trips through a time string so the current time carries the same default date
            ' as horaInicio and horaFin. The comparison below is inclusive and matches only when
            ' start is earlier than end.
            horaActual = CDate(horaActual.ToString("HH:mm:ss"))

            If Not (horaActual >= horaInicio And horaActual <= horaFin) Then
                Exit Sub
            End If

            'compara si la ips son las mismas para saber si es esa pantalla la que debe de enviar la solicitud
            ip = Dns.GetHostEntry(My.Computer.Name).AddressList.FirstOrDefault(Function(y) y.AddressFamily.ToString = "InterNetwork").ToString

            If pantalla = ip.Split(".").GetValue(3) Then
                FormPollosDisponibles.ShowDialog()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message & " " & ex.ToString & " Computadora: " & My.Computer.Name & " ip: " & ip, Me.Name, "solicitaPollo()")
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads TIEMPO SOLICITA POLLO on every tick, so the interval can be changed in the database
    ''' without restarting the program.
    ''' </summary>
    Private Sub tiempoSolicitaPollo_Tick(sender As Object, e As EventArgs) Handles tiempoSolicitaPollo.Tick
        Dim milisegundos As Integer

        Try
            milisegundos = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'TIEMPO SOLICITA POLLO';")

            ' milisegundosSolicitaPollo holds the interval last applied. Stopping, setting
            ' Interval and starting again restarts the countdown with the new period, and this
            ' happens only when the setting changed.
            If milisegundosSolicitaPollo <> milisegundos Then
                tiempoSolicitaPollo.Stop()
                milisegundosSolicitaPollo = milisegundos
                tiempoSolicitaPollo.Interval = milisegundosSolicitaPollo
                tiempoSolicitaPollo.Start()
            End If

            ' Runs after any interval change, so the check still happens on this tick.
            solicitaPollo()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tiempoSolicitaPollo_Tick()")
        End Try
    End Sub
End Class
