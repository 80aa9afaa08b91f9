' Handles the main form's startup checks, its periodic timers and the toolbar buttons that open
' the sale and delivery windows. On Shown, the form places the automatic oil order, requires the
' start-of-day measurements, raises the oil alert and then starts its timers. Timer1 drives the
' on-screen clock, the automatic close and the attendance reminders. timerPendientes reports
' unsent paid sales, and TimerPermisos refreshes menu rights and hourly reminders. Before they
' open a window, the click handlers check the day's cash state through venta: no cut made, cash
' started and a non-zero IDCaja. alertarPedidoAceite fills strFreidoras and bMsgAceite, which
' TimerPermisos reads later.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Net.NetworkInformation
Imports WindowsApplication1.ClassConexion
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DPFPDevNET
Imports DPFPShrNET
Imports DPFPVerNET
Imports System.Windows

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Places one combined oil order for the branch's active fryers that are a configured number of
    ''' days from their next order. It records that order and announces it, at most once per
    ''' calendar day.
    ''' </summary>
    Public Sub pedidoAceite()
        Dim objPedidoAcite As New ClassPedidoAutomaticoAceite


        Dim INT_ACEITE_DIARIO As Integer = 6

        Dim str_DIAS_AVISO_ACEITE As String = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'DIAS PEDIDO AUTOMATICO ACEITE';")
        Dim str_CANTIDAD_ACEITE As String = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'CANTIDAD ACEITE';")
        Dim str_mensaje As String = ""

        ' CBool turns the stored text into the on/off switch; a value that is neither a boolean
        ' nor a number throws, and the caller's handler logs it.
        Dim bPedido As Boolean = CBool(cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'PEDIDO AUTOMATICO ACEITE';"))
        Dim strAcceiteEnviado As String = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'ENVIO PEDIDO AUTOMATICO ACEITE'")

        ' The CASE returns 1 when today equals the stored last-send date, so a second order on the
        ' same day is skipped. VB's And is not short-circuit, so this date query runs even when
        ' bPedido is False.
        If bPedido = True And cnx.DevolverCAMPO(Name, "SELECT CASE WHEN CURDATE() = '" & Funciones.ConvertirFechaaMysql(strAcceiteEnviado) & "' THEN 1 ELSE 0 END;") = 0 Then
            ' The days setting is pasted inside IN(...), so it must be a comma-separated list of
            ' integers. For example, "1,2" selects fryers whose next order falls one or two days
            ' from today.
            Dim tblFreidoras As DataTable = cnx.DataTable("SELECT id_freidora,id_sucursal,numero_latas_pedir FROM freidoras WHERE status = 1 AND id_sucursal = '" & IDSucursal & "' AND (DATEDIFF(DATE(fechaProximoPedido), CURRENT_DATE())) IN(" & str_DIAS_AVISO_ACEITE & ")")
            Dim intSumaLatas As Integer = 0
            If tblFreidoras.Rows.Count > 0 Then

                ' Adds up numero_latas_pedir (column 2) over the selected fryers; fryers asking
                ' for 2 and 3 cans give an order of 5.
                For Each row In tblFreidoras.Rows
                    intSumaLatas = intSumaLatas + row(2)
                Next

                ' History and the send date are written only when pedirAceite reports a positive
                ' result. If it does not, nothing is marked and the next call on the same day
                ' tries again.
                If objPedidoAcite.pedirAceite(intSumaLatas) > 0 Then
                    For Each rowPedidoHecho In tblFreidoras.Rows
                        ' Each fryer gets its own history row with its own can count, not the
                        ' combined total.
                        objPedidoAcite.guardarHistorialPedidos(rowPedidoHecho(0), 2, rowPedidoHecho(2))
                    Next

                    ' Storing today's date here is what makes the check above block a repeat order
                    ' until tomorrow.
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET valor = CURDATE() WHERE configuracion = 'ENVIO PEDIDO AUTOMATICO ACEITE'", False)
                    str_mensaje = "SE HA REALIZADO EL PEDIDO AUTOMÁTICO DE ACEITE" & vbCrLf & "CANTIDAD: " & intSumaLatas

                    telegram.configuraMensaje(telegram.prOperativo, "", str_mensaje)

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Startup sequence. Its order matters, because a failure at any step skips the steps after it,
    ''' including the timer starts.
    ''' </summary>
    Public Sub FormPrincipal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            'CARGAR IMAGEN DEL QR
            Try
                ' A QR image failure is swallowed so that it cannot stop the rest of startup.
                venta.fnGeneraImagenQr()
            Catch ex As Exception
            End Try

            pedidoAceite()
            Me.Focus()
            ' Without start measurements, the user is asked to capture them. Declining, or still
            ' missing them after FormLecturas closes, closes the main form.
            If venta.RevisarMedicionesInicio() = False Then
                If ShowMessage.ShowMsg("ES NECESARIO CAPTURAR LAS MEDICIONES DE INICIO.", "", ShowMsgButtons.OkOnly) = Windows.Forms.DialogResult.OK Then
                    FormLecturas.ShowDialog()
                    ' Re-checks after the dialog, because closing FormLecturas does not by itself
                    ' prove the readings were saved.
                    If venta.RevisarMedicionesInicio() = False Then
                        Close()
                        Exit Sub
                    End If
                Else
                    Close()
                    Exit Sub
                End If
            End If
            ToolStripVersion.Text = "Versión: " & Version_System
            alertarPedidoAceite()

            ' The setting is in milliseconds and goes straight into Timer.Interval. A zero or
            ' negative value throws, so the failure is logged and neither timer below starts.
            milisegundosSolicitaPollo = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'TIEMPO SOLICITA POLLO';")

            tiempoSolicitaPollo.Interval = milisegundosSolicitaPollo

            tiempoSolicitaPollo.Start()

            Timer_Update.Start()


        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "FormPrincipal_Shown")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "FormPrincipal_Shown")
        End Try
    End Sub

    ''' <summary>
    ''' Lists every fryer whose next order date is tomorrow (that date minus one day equals today)
    ''' and warns the user once at startup.
    ''' </summary>
    Private Sub alertarPedidoAceite()
        Dim bAlerta As Boolean = False

        bAlerta = CBool(cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'ALERTA PEDIDO ACEITE';"))

        If bAlerta = True Then
            Dim tblAlerta As DataTable = cnx.DataTable("SELECT id_freidora, tamano FROM freidoras where DATE_SUB(date(fechaProximoPedido),INTERVAL 1 DAY)=CURDATE();")

            For Each row As DataRow In tblAlerta.Rows
                ' Appends to the shared strFreidoras instead of resetting it. TimerPermisos shows
                ' that same text again in its 16:00 reminder.
                strFreidoras = strFreidoras & "FREIDORA #" & row.Item("id_freidora").ToString & " " & row.Item("tamano").ToString & vbCrLf
            Next
            If Not strFreidoras = "" Then
                ShowMessage.ShowMsg("SE NECESITA REALIZAR EL PEDIDO DE ACEITE PARA LAS SIGUIENTES FREIDORAS: " & vbCrLf & strFreidoras)
                ' bMsgAceite is set only when at least one fryer was listed; it enables the
                ' afternoon reminder.
                bMsgAceite = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the time query only when the day has no cash cut, venta.inicioCaja confirms cash was
    ''' started, and IDCaja is not zero.
    ''' </summary>
    Private Sub tFormConsultaTiempos_Click(sender As Object, e As EventArgs) Handles tFormConsultaTiempos.Click
        Try
            If venta.cajaTieneCorte(Name) = False Then
                cajainiciada = venta.inicioCaja(Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                Else
                    ' Trim returns text, so VB converts it to a number for the comparison; an
                    ' IDCaja of "0" means no cash box, and the dialog stays closed.
                    If Trim(IDCaja) <> 0 Then
                        FormConsultaTiempos.ShowDialog()
                    End If
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormConsultaTiempos_Click")
        End Try

    End Sub

    Private Sub tFormTiempos_Click(sender As Object, e As EventArgs) Handles tFormTiempos.Click
        Try
            If venta.cajaTieneCorte(Name) = False Then
                cajainiciada = venta.inicioCaja(Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
                Else
                    If Trim(IDCaja) <> 0 Then
                        ' FormArmadoPedido is closed in both branches. An already visible
                        ' FormTiempoRegreso is brought forward, otherwise FormTiempos is opened.
                        If FormTiempoRegreso.Visible Then
                            FormArmadoPedido.Close()
                            FormTiempoRegreso.Show()
                            FormTiempoRegreso.BringToFront()
                        Else
                            FormArmadoPedido.Close()
                            FormTiempos.Show()
                            FormTiempos.BringToFront()
                        End If

                    End If
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormTiempos_Click")
        End Try


    End Sub

    ''' <summary>
    ''' Runs every tick and performs all of its work on each one. The clock is kept in dtHora and
    ''' moved forward one second per tick, not read from the system clock.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Dim msg As String = ""
            Dim tabla As New DataTable
            Dim secs As String = ""
            dtHora.Value = dtHora.Value.AddSeconds(1)
            fechaHora = dtHora.Value
            ToolStripHora.Text = fechaHora.ToString("HH:mm")
            secs = fechaHora.ToString("HH:mm:ss")

            Dim strConfiguracion As String = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'HORARIO CIERRE AUTOMATICO DEL SISTEMA';"
            ' The setting holds "flag,HH:mm". With "1,23:30", the form closes on every tick during
            ' minute 23:30 of the displayed clock. A value without a comma throws, and the handler
            ' logs it.
            Dim strEncendido As String = cnx.DevolverCAMPO(Name, strConfiguracion).Split(",").GetValue(0)
            Dim strHorario As String = cnx.DevolverCAMPO(Name, strConfiguracion).Split(",").GetValue(1)
            If strEncendido = "1" Then
                ' ToolStripHora holds "HH:mm", so Substring(0, 5) is the whole text, compared with
                ' the configured minute.
                If ToolStripHora.Text.Substring(0, 5) = strHorario Then Me.Close()
            End If

            strConfiguracion = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'RECORDATORIO CHECADOR USUARIOS';"
            strConfiguracion = cnx.DevolverCAMPO(Name, strConfiguracion)
            ' The setting is a comma-separated list of "HH:mm:ss" times. A reminder fires only
            ' when the clock's exact second matches one, e.g. "09:00:00,14:00:00".
            If strConfiguracion <> "" Then
                Dim tblAsistencia As DataTable
                For Each st As String In strConfiguracion.Split(",")
                    If st = secs Then
                        ' Finds active employees of this branch with no attendance row today,
                        ' leaving out those whose rest day is today's DAYOFWEEK.
                        tblAsistencia = cnx.DataTable("SELECT E.id_empleado, CONCAT(E.nombre,' ', E.apellido) NOMBRE" & vbCrLf &
                                                      "FROM empleados E" & vbCrLf &
                                                      "LEFT JOIN (SELECT id_empleado FROM asistencias WHERE id_sucursal = " & IDSucursal & " AND DATE(FECHAALTA) = CURDATE()) A ON A.id_empleado = E.id_empleado" & vbCrLf &
                                                      "WHERE E.status = 1 AND E.id_sucursalactiva = " & IDSucursal & " AND E.diadescanso <> DAYOFWEEK(CURDATE()) AND A.ID_EMPLEADO IS NULL;")
                        For i As Integer = 0 To tblAsistencia.Rows.Count - 1
                            msg = msg & tblAsistencia.Rows(i).Item("NOMBRE") & vbCrLf
                        Next
                        If msg <> "" Then
                            ShowMessage.ShowMsg("LOS SIGUIENTES EMPLEADOS NO HAN CHECADO ENTRADA:" & vbCrLf & msg, ShowMsgImage.Info)
                        End If
                        ' Stops after the first matching time so that the same second cannot
                        ' produce two reminders.
                        Exit For
                    End If
                Next
            End If

            ' These three senders run on every tick, whether or not a reminder was shown.
            enviaMsjComprasPendientes()
            enviaMsjCambioAceite()
            enviaMsjPlantilla()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Timer1_Tick()")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the orders window as a modal dialog, with no cash checks.
    ''' </summary>
    Private Sub tFormPedidos_Click(sender As Object, e As EventArgs) Handles tFormPedidos.Click
        FormPedidos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Confirming a delivery needs no cut for the day and a signature from the person who delivers
    ''' the order.
    ''' </summary>
    Private Sub tFormConfirmarCompra_Click(sender As Object, e As EventArgs) Handles tFormConfirmarCompra.Click
        If (venta.cajaTieneCorte(Name) = True) Then
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        Else
            ' These values are cleared first so that a cancelled signature dialog leaves idUser
            ' empty and the delivery confirmation is not opened.
            idUser = ""
            nombre_usuario = ""
            codigo = ""
            ' The prompt is set on FormFirmasUsuarios before it opens so the dialog shows whose
            ' credentials are wanted.
            FormFirmasUsuarios.mensaje = "INTRODUZCA EL USUARIO Y CONTRASEÑA DE QUIEN REPARTE EL PEDIDO"
            FormFirmasUsuarios.ShowDialog()
            If Trim(idUser).Length > 0 Then
                FormConfirmarCompra.ShowDialog()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Checks for a paid sale from today that still sits unsent in ConsultaSql, and shows a desktop
    ''' notification when datos has text.
    ''' </summary>
    Private Sub timerPendientes_Tick(sender As Object, e As EventArgs) Handles timerPendientes.Tick
        Try
            Dim idVentaTP As String

            'validacion de notas pendientes de enviar por todopagado (todopagado = 1) y son del mismo dia (date(fechaalta) = date(now()))
            idVentaTP = cnx.DevolverCAMPO(Me.Name, "Select id_venta From venta Where todopagado = 1 and date(fechaalta) = date(now()) and status = 1")
            If Not idVentaTP = "" Then
                ' Searches the ConsultaSql queue for today's locally queued insert of that sale
                ' with enviado = 0. A match means the sale has not reached the branch yet.
                If cnx.devolverRegistro(Me.Name, "Select * From ConsultaSql Where date(fechaalta) = date(now()) And id_sucursal = " & IDSucursal & " and consulta like '%insert into venta set id_venta=" & idVentaTP & "%' And enviado = 0 and local = 1") = True Then
                    PanelPendiente.Visible = True
                    ' A row is added on every tick while the condition holds, so the grid keeps
                    ' growing until the sale is sent.
                    gridPendientes.Rows.Add("TIENE VENTAS TODOPAGADO PENDIENTES DE ENVIO A SUCURSAL. COMUNICARSE A SISTEMAS PARA REVISIÓN DE RED")
                End If
            End If


            If Trim(datos) <> "" Then
                If mostrarAlerta Then
                    ' A new notifier is built on each tick that has text to show. Its bitmaps are
                    ' loaded as resources stored with the form's type, and the magenta colours
                    ' mark their transparent areas.
                    taskbarNotifier1 = New TaskBarNotifier
                    taskbarNotifier1.SetBackgroundBitmap(New Bitmap(Me.[GetType](), "mensaje.bmp"), Color.FromArgb(255, 0, 250))
                    taskbarNotifier1.SetCloseBitmap(New Bitmap(Me.[GetType](), "close.bmp"), Color.FromArgb(255, 0, 255), New Drawing.Point(380, 8))
                    taskbarNotifier1.TitleRectangle = New Rectangle(20, 20, 350, 20)
                    taskbarNotifier1.TextRectangle = New Rectangle(10, 85, 350, 105)
                    With taskbarNotifier1
                        .CloseButtonClickEnabled = True
                        .TitleClickEnabled = True
                        .TextClickEnabled = True
                        .DrawTextFocusRect = False
                        .KeepVisibleOnMouseOver = True
                        .ReShowOnMouseOver = True
                        .Show("", datos, 300, 1000, 300)
                    End With
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "timerPendientes_Tick()")
        End Try
    End Sub

    ''' <summary>
    ''' Re-applies the user's rights on every tick and shows reminders by the database server's
    ''' hour, not the local clock.
    ''' </summary>
    Private Sub TimerPermisos_Tick(sender As Object, e As EventArgs) Handles TimerPermisos.Tick
        Try

            ' The audit menu is shown only when the current user, at their branch, has the user
            ' type marked ADMINISTRATIVO = 1.
            If Not (cnx.devolverRegistro(Name, " select id_usuario from usuario where id_usuario=" & IDUsuario & "  and id_sucursal = " & IDUsuarioSuc & "  and id_tipousuario=(select ID_TIPOUSUARIO FROM TIPOUSUARIO WHERE ADMINISTRATIVO=1) limit 0,1;")) Then
                TSMenuAuditoria.Visible = False
            Else
                TSMenuAuditoria.Visible = True
            End If

            perfil.PermisosVentana(Me)
            perfil.ValidaPermisos(MenuPrincipal)

            Dim hora As String = cnx.DevolverCAMPO(Name, "SELECT HOUR(NOW());")
            'MENSAJE DEL PEDIDO DE ACEITE
            If hora = "16" And bMsgAceite = True And bMsgAceiteUnaVez = False Then
                ShowMessage.ShowMsg("SE LES RECUERDA EL REALIZAR EL PEDIDO DE ACEITE PARA LAS SIGUIENTES FREIDORAS: " & vbCrLf & strFreidoras)
                bMsgAceiteUnaVez = True
            End If
            ' Each draw reminder clears its own flag after it shows, so each appears once while
            ' that flag stays False.
            If hora = "15" And bMsgRetirosTombola = True Then
                ShowMessage.ShowMsg("SE LES RECUERDA QUE DEBEN HECHAR SUS RETIROS A LA TÓMBOLA")
                bMsgRetirosTombola = False
            End If
            If hora = "17" And bMsgRetirosTombola2 = True Then
                ShowMessage.ShowMsg("SE LES RECUERDA QUE DEBEN HECHAR SUS RETIROS A LA TÓMBOLA")
                bMsgRetirosTombola2 = False
            End If


        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "TimerPermisos_Tick()")
        End Try
    End Sub
    ''' <summary>
    ''' The phone sale window opens only while the counter sale window is closed, and only under the
    ''' same cash checks as the other buttons.
    ''' </summary>
    Private Sub tFormVentaTelefono_Click(sender As Object, e As EventArgs) Handles tFormVentaTelefonoNew.Click
        Try
            If Funciones.CheckForm(FormVentaNew) IsNot Nothing Then
                ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE MOSTRADOR PARA CONTINUAR, POR FAVOR", ShowMsgImage.Critical)
            Else
                If venta.cajaTieneCorte(Name) = False Then
                    cajainiciada = venta.inicioCaja(Name)
                    If cajainiciada = False Then
                        ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
                    Else
                        If Trim(IDCaja) <> 0 Then
                            venta.VerificarTurnoAbierto(Name)
                            FormVentaTelefonoNew.Show()
                        End If
                    End If
                Else
                    ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "tFormVentaTelefono_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormVentaTelefono_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the phone sale button: the counter sale is refused while the phone window is open.
    ''' It also requires VerificarTurnoAbierto to return True before the window opens.
    ''' </summary>
    Private Sub tFormVenta_Click(sender As Object, e As EventArgs) Handles tFormVentaNew.Click
        Try
            If Funciones.CheckForm(FormVentaTelefonoNew) IsNot Nothing Then
                ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE TELEFONO PARA CONTINUAR, POR FAVOR.", ShowMsgImage.Critical)
            Else
                If venta.cajaTieneCorte(Name) = False Then
                    cajainiciada = venta.inicioCaja(Name)

                    If cajainiciada = False Then
                        ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
                    Else
                        If Trim(IDCaja) <> 0 Then
                            If venta.VerificarTurnoAbierto(Name) = True Then
                                ' The setting is found with LIKE, and only the exact value "1"
                                ' makes the question appear; any other value gives a normal
                                ' counter sale.
                                Dim strVentaTipo As String = cnx.DevolverCAMPO(Name, "Select valor from configuracionesauditoria where configuracion like '%VENTAS NO TE BAJES%'")
                                If strVentaTipo = "1" Then
                                    Dim resp As Boolean = (ShowMessage.ShowMsg("EL TIPO DE VENTA ES ¿NO TE BAJES?",
                                                  "(SI = VENTA NO TE BAJES, NO = VENTA NORMAL MOSTRADOR)",
                                                  ShowMsgButtons.YesNo,
                                                  ShowMsgDefaultButton.Button1,
                                                  "CASA DORADA") =
                                   System.Windows.Forms.DialogResult.Yes)

                                    If resp Then
                                        ' esVentaNoTeBajes is set before Show so the value is
                                        ' already in place when FormVentaNew opens.
                                        FormVentaNew.esVentaNoTeBajes = 1
                                    Else
                                        FormVentaNew.esVentaNoTeBajes = 0
                                    End If
                                Else
                                    FormVentaNew.esVentaNoTeBajes = 0
                                End If
                                FormVentaNew.Show()
                            Else
                                ' Reached when cash exists but VerificarTurnoAbierto returns
                                ' False; the user is told to start cash again.
                                ShowMessage.ShowMsg("ES NECESARIO INICIAR CAJA NUEVAMENTE POR FAVOR.", ShowMsgImage.Info)
                            End If
                        End If
                    End If
                Else
                    ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "tFormVenta_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormVenta_Click")
        End Try

    End Sub

End Class
