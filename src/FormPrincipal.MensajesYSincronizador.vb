' Adds three scheduled Telegram notices and a launcher for the branch sync program to the main
' form. Each notice method reads a configured time of day and a sent flag from
' configuracionesauditoria, and compares them with the database server's clock. Once that time has
' passed and the flag is 0, it sets the flag to 1 and builds a message from current data. It then
' sends the same text to each recipient with a one-second pause between sends. Failures in the
' notices are logged through cnx.Log, while a failure in the sync launcher is shown to the user.
Imports MySql.Data.MySqlClient
Imports Gma.QrCodeNet.Encoding
Imports System.Threading
Imports System.Net.WebClient
Imports System.Net.Sockets
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Notifies how many internal orders are still unfilled, split into purchases and transfers,
    ''' once the configured review time has passed.
    ''' </summary>
    Private Sub enviaMsjComprasPendientes()

        Dim horaConfig As TimeSpan
        Dim horaActual As TimeSpan
        Dim mensaje As String = ""
        Dim mensajeEnviado As String = ""
        Dim totalCompras As String

        Dim totalTraspasos As String

        Try

            ' Both times come from the database server, so the comparison ignores the local PC
            ' clock; a stored value that TimeSpan.Parse cannot read throws and ends in the Catch.
            horaConfig = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO REVISION COMPRAS PENDIENTES';"))
            horaActual = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))
            ' The two counts differ only in TRASPASO (0 for purchases, 1 for transfers) and cover
            ' active, unfilled rows dated from five days before today through today, both ends
            ' included.
            totalCompras = cnx.DevolverCAMPO(Me.Name, "SELECT COUNT(ID_VENTAINTERNA) FROM ventainterna WHERE SURTIDO = 0 AND STATUS = 1 AND TRASPASO = 0 AND DATE(FECHAALTA) BETWEEN DATE_SUB(CURDATE(), INTERVAL 5 DAY) AND CURDATE();")
            totalTraspasos = cnx.DevolverCAMPO(Me.Name, "SELECT COUNT(ID_VENTAINTERNA) FROM ventainterna WHERE SURTIDO = 0 AND STATUS = 1 AND TRASPASO = 1 AND DATE(FECHAALTA) BETWEEN DATE_SUB(CURDATE(), INTERVAL 5 DAY) AND CURDATE();")
            mensajeEnviado = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'MSJ TELEGRAM COMPRA PENDEINTE ENVIADO';")

            ' The counts and the flag are strings, so these comparisons rely on VB's implicit
            ' conversion to numbers.
            If horaActual >= horaConfig And mensajeEnviado = 0 Then
                ' The flag is set before anything is built or sent, so even when both counts are
                ' zero or a send fails, the check does nothing more while the flag stays 1.
                cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 1 WHERE CONFIGURACION = 'MSJ TELEGRAM COMPRA PENDEINTE ENVIADO';", False)

                ' Both kinds are pending; the branches only pick singular or plural, e.g. 3
                ' purchases and 1 transfer give "EXISTEN 3 COMPRAS PENDIENTES Y 1 TRASPASO
                ' PENDIENTE".
                If totalCompras > 0 And totalTraspasos > 0 Then
                    If totalCompras = 1 And totalTraspasos = 1 Then
                        mensaje = "EXISTE " & totalCompras & " COMPRA PENDIENTE Y " & totalTraspasos & " TRASPASO PENDIENTE"
                    ElseIf totalCompras > 1 And totalTraspasos = 1 Then
                        mensaje = "EXISTEN " & totalCompras & " COMPRAS PENDIENTES Y " & totalTraspasos & " TRASPASO PENDIENTE"
                    ElseIf totalCompras = 1 And totalTraspasos > 1 Then
                        mensaje = "EXISTE " & totalCompras & " COMPRA PENDIENTE Y " & totalTraspasos & " TRASPASOS PENDIENTES"
                    Else
                        mensaje = "EXISTEN " & totalCompras & " COMPRAS PENDIENTES Y " & totalTraspasos & " TRASPASOS PENDIENTES"
                    End If
                    telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    ' One-second pause between the two sends to the operational and management
                    ' recipients.
                    System.Threading.Thread.Sleep(1000)
                    telegram.configuraMensaje(telegram.prGerencia, "", mensaje)
                ElseIf totalCompras > 0 Or totalTraspasos > 0 Then
                    If totalCompras > 0 Then
                        If totalCompras = 1 Then
                            mensaje = "EXISTE " & totalCompras & " COMPRA PENDIENTE"
                        Else
                            mensaje = "EXISTEN " & totalCompras & " COMPRAS PENDIENTES"
                        End If
                    ElseIf totalTraspasos > 0 Then
                        If totalTraspasos = 1 Then
                            mensaje = "EXISTE " & totalTraspasos & " TRASPASO PENDIENTE"
                        Else
                            mensaje = "EXISTEN " & totalTraspasos & " TRASPASOS PENDIENTES"
                        End If
                    End If
                    telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    System.Threading.Thread.Sleep(1000)
                    telegram.configuraMensaje(telegram.prGerencia, "", mensaje)
                End If
            End If

        Catch ex As Exception
            ' Errors are only logged with the method name, so the form keeps running without
            ' telling the user.
            cnx.Log(ex.ToString, Me.Name, "enviaMsjComprasPendientes")
        End Try

    End Sub


    ''' <summary>
    ''' Notifies which fryers are due for an oil order today and how many buckets to request, once
    ''' the configured review time has passed.
    ''' </summary>
    Private Sub enviaMsjCambioAceite()

        Dim freidorasPorSurtir As DataTable
        Dim horaConfig As TimeSpan
        Dim horaActual As TimeSpan
        Dim mensaje As String = ""
        Dim mensajeEnviado As String = ""
        Dim totalLatas As Integer = 0
        Dim totalChicas As Integer = 0
        Dim totalMedianas As Integer = 0

        Try

            ' Same time and flag scheme as the pending-orders notice, using its own configuration
            ' keys.
            horaConfig = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO REVISION SURTIR ACEITE';"))
            horaActual = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))
            mensajeEnviado = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO';")

            If horaActual >= horaConfig And mensajeEnviado = 0 Then
                ' Flag is set before the query, so no fryers due today means no message and no
                ' further check while the flag is 1.
                cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 1 WHERE CONFIGURACION = 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO';", False)
                ' Only active fryers whose next order date falls on today are read, with their
                ' size and bucket count.
                freidorasPorSurtir = cnx.DataTable("SELECT TAMANO, NUMERO_LATAS_PEDIR FROM freidoras WHERE STATUS = 1 AND DATE(fechaProximoPedido) = CURDATE();")

                If freidorasPorSurtir.Rows.Count > 0 Then
                    ' A single fryer gets a one-line message; only the word for bucket changes
                    ' between singular and plural.
                    If freidorasPorSurtir.Rows.Count = 1 Then
                        If freidorasPorSurtir.Rows(0).Item("NUMERO_LATAS_PEDIR") = 1 Then
                            mensaje = "1 FREIDORA " & freidorasPorSurtir.Rows(0).Item("TAMANO") & " NECESITA CAMBIO DE ACEITE, TOTAL: " & freidorasPorSurtir.Rows(0).Item("NUMERO_LATAS_PEDIR") & " CUBETA."
                        Else
                            mensaje = "1 FREIDORA " & freidorasPorSurtir.Rows(0).Item("TAMANO") & " NECESITA CAMBIO DE ACEITE, TOTAL: " & freidorasPorSurtir.Rows(0).Item("NUMERO_LATAS_PEDIR") & " CUBETAS."
                        End If
                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                        System.Threading.Thread.Sleep(1000)
                        telegram.configuraMensaje(telegram.prGerencia, "", mensaje)
                        ' Repeats the flag update already made above, leaving the value at 1.
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 1 WHERE CONFIGURACION = 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO';", False)
                    Else
                        ''ARMAMOS EL MENSAJE
                        mensaje = freidorasPorSurtir.Rows.Count & " FREIDORAS NECESITAN CAMBIO DE ACEITE " & vbNewLine
                        ' Tallies CHICA and MEDIANA fryers and sums their buckets; a fryer of any
                        ' other size adds buckets to the total but appears in no size line.
                        For i As Integer = 0 To freidorasPorSurtir.Rows.Count - 1
                            ''DETERMINAMOS DE QUE TAMAÑO ES CADA FREIDORA
                            If freidorasPorSurtir.Rows(i).Item("TAMANO") = "CHICA" Then
                                totalChicas += 1
                            ElseIf freidorasPorSurtir.Rows(i).Item("TAMANO") = "MEDIANA" Then
                                totalMedianas += 1
                            End If
                            ''VAMOS SUMANDO LAS LATAS QUE NECESITA PEDIR CADA FREIDORA
                            totalLatas += freidorasPorSurtir.Rows(i).Item("NUMERO_LATAS_PEDIR")
                        Next

                        ' Builds the size line, e.g. sizes CHICA, MEDIANA, CHICA with 2, 1 and 1
                        ' buckets yield "3 FREIDORAS NECESITAN CAMBIO DE ACEITE", then "2
                        ' FREIDORAS CHICAS Y 1 FREIDORA MEDIANA", then "TOTAL DE CUBETAS: 4"; with
                        ' neither size present no size line is added.
                        If totalChicas > 0 And totalMedianas > 0 Then
                            If totalChicas = 1 And totalMedianas = 1 Then
                                mensaje = mensaje & totalChicas & " FREIDORA CHICA Y " & totalMedianas & " FREIDORA MEDIANA" & vbNewLine
                            ElseIf totalChicas > 1 And totalMedianas = 1 Then
                                mensaje = mensaje & totalChicas & " FREIDORAS CHICAS Y " & totalMedianas & " FREIDORA MEDIANA" & vbNewLine
                            ElseIf totalChicas = 1 And totalMedianas > 1 Then
                                mensaje = mensaje & totalChicas & " FREIDORA CHICA Y " & totalMedianas & " FREIDORAS MEDIANAS" & vbNewLine
                            Else
                                mensaje = mensaje & totalChicas & " FREIDORAS CHICAS Y " & totalMedianas & " FREIDORAS MEDIANAS" & vbNewLine
                            End If
                        ElseIf totalChicas > 0 And totalMedianas = 0 Then
                            If totalChicas = 1 Then
                                mensaje = mensaje & totalChicas & " FREIDORA CHICA" & vbNewLine
                            Else
                                mensaje = mensaje & totalChicas & " FREIDORAS CHICAS" & vbNewLine
                            End If
                        ElseIf totalChicas = 0 And totalMedianas > 0 Then
                            If totalMedianas = 1 Then
                                mensaje = mensaje & totalMedianas & " FREIDORA MEDIANA" & vbNewLine
                            Else
                                mensaje = mensaje & totalMedianas & " FREIDORAS MEDIANAS" & vbNewLine
                            End If
                        End If

                        mensaje = mensaje & "TOTAL DE CUBETAS: " & totalLatas

                        telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                        System.Threading.Thread.Sleep(1000)
                        telegram.configuraMensaje(telegram.prGerencia, "", mensaje)

                    End If
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "enviaMsjCambioAceite")

        End Try

    End Sub


    ''' <summary>
    ''' Reports the staff currently on shift at this branch to the operational, management and human
    ''' resources recipients, once the configured review time has passed.
    ''' </summary>
    Private Sub enviaMsjPlantilla()

        Dim infoPlantilla As DataTable
        Dim horaConfig As TimeSpan
        Dim horaActual As TimeSpan
        Dim mensaje As String = ""
        Dim mensajeEnviado As String = ""
        Dim i As Integer

        Try

            horaConfig = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO REVISION PLANTILLA';"))
            horaActual = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))
            mensajeEnviado = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'MSJ TELEGRAM PLANTILLA ENVIADO';")

            If horaActual >= horaConfig And mensajeEnviado = 0 Then
                ' As in the other notices, the flag is set first so the report goes out at most
                ' once while it stays 1.
                cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 1 WHERE CONFIGURACION = 'MSJ TELEGRAM PLANTILLA ENVIADO';", False)
                ' The first part counts today's active attendances at this branch with no exit
                ' time, one row per user type; the UNION ALL adds a row counting delivery drivers
                ' still on shift, labelled REPARTIDOR.
                infoPlantilla = cnx.DataTable("SELECT CANTIDAD,TIPO FROM(" & vbNewLine &
                                               "SELECT COUNT(U.ID_USUARIO) CANTIDAD, T.TIPO" & vbNewLine &
                                               "FROM asistencias A" & vbNewLine &
                                               "INNER JOIN empleados E ON E.ID_EMPLEADO = A.ID_EMPLEADO" & vbNewLine &
                                               "INNER JOIN usuario U ON U.ID_USUARIO = E.ID_USUARIO" & vbNewLine &
                                               "INNER JOIN tipousuario T ON T.ID_TIPOUSUARIO = U.ID_TIPOUSUARIO" & vbNewLine &
                                               "WHERE DATE(A.FECHAALTA) = CURDATE() AND A.ID_SUCURSAL = " & IDSucursal & " AND E.STATUS = 1 AND A.STATUS = 1 AND U.STATUS = 1 AND hora_salida IS NULL" & vbNewLine &
                                               "GROUP BY U.ID_TIPOUSUARIO" & vbNewLine &
                                               "ORDER BY U.ID_TIPOUSUARIO) T" & vbNewLine &
                                               "UNION ALL" & vbNewLine &
                                               "SELECT COUNT(id_asistencias_repartidores) CANTIDAD, 'REPARTIDOR' AS TIPO" & vbNewLine &
                                               "FROM asistencias_repartidores WHERE DATE(FECHAALTA) = CURDATE() AND ID_SUCURSAL = " & IDSucursal & " AND STATUS = 1 AND hora_salida IS NULL;")

                If infoPlantilla.Rows.Count > 0 Then
                    mensaje = "LA PLANTILLA ES:"
                    ' Each row becomes its own line after the heading, e.g. a row with CANTIDAD 2
                    ' and TIPO REPARTIDOR adds "2 REPARTIDOR".
                    For i = 0 To infoPlantilla.Rows.Count - 1
                        mensaje = mensaje & Environment.NewLine
                        mensaje = mensaje & infoPlantilla.Rows(i).Item("CANTIDAD") & " " & infoPlantilla.Rows(i).Item("TIPO")
                    Next

                    telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    System.Threading.Thread.Sleep(1000)
                    telegram.configuraMensaje(telegram.prGerencia, "", mensaje)
                    System.Threading.Thread.Sleep(1000)
                    ' The staff report also goes to human resources, the only notice here with a
                    ' third recipient.
                    telegram.configuraMensaje(telegram.prRecursosHumanos, "", mensaje)


                Else
                    ' The same three recipients receive a fixed text when the query returns no
                    ' rows.
                    mensaje = "SIN PLANTILLA DE SUCURSAL NI REPARTO"
                    telegram.configuraMensaje(telegram.prOperativo, "", mensaje)
                    System.Threading.Thread.Sleep(1000)
                    telegram.configuraMensaje(telegram.prGerencia, "", mensaje)
                    System.Threading.Thread.Sleep(1000)
                    telegram.configuraMensaje(telegram.prRecursosHumanos, "", mensaje)
                End If

            End If

        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "enviaMsjPlantilla")
        End Try

    End Sub


    ''' <summary>
    ''' Starts the external sync program. A manual call (timer False) records an audit entry and
    ''' restarts it, killing the first running instance found before starting a new one. A timer
    ''' call only starts it when no instance is running.
    ''' </summary>
    Private Sub SbActivarSincronizador(Optional timer As Boolean = False)
        ' A single Process object is used for whichever start branch runs.
        Dim proc As New System.Diagnostics.Process()
        Dim startInfo As ProcessStartInfo
        Dim ruta As String
        Dim p() As Process
        ruta = ""

        Try
            ' Looks up running instances by process name, without the .exe extension.
            p = System.Diagnostics.Process.GetProcessesByName("Sync_Sucursal")

            ' Uses the 32-bit Program Files folder when it exists, otherwise the standard one; the
            ' executable itself is not checked, so a missing file surfaces as an exception from
            ' Start.
            If Directory.Exists("C:\Program Files (x86)\InstaladorSync_Sucursal") = True Then
                ruta = "C:\Program Files (x86)\InstaladorSync_Sucursal\"
            Else
                ruta = "C:\Program Files\InstaladorSync_Sucursal\"
            End If

            If timer = False Then
                ' The audit entry records the current user only for manual activations, not for
                ' timer checks.
                cnx.auditoriaSystem(Me.Name, "PUNTO DE VENTA", "ACTIVA SINCRONIZADOR: " & Usuario)

                If p.Length > 0 Then
                    p(0).Kill()

                    startInfo = New ProcessStartInfo(ruta & "Sync_Sucursal.exe")
                    proc.StartInfo = startInfo
                    proc.Start()
                Else

                    startInfo = New ProcessStartInfo(ruta & "Sync_Sucursal.exe")
                    proc.StartInfo = startInfo
                    proc.Start()
                End If
            Else
                If p.Length = 0 Then
                    startInfo = New ProcessStartInfo(ruta & "Sync_Sucursal.exe")
                    proc.StartInfo = startInfo
                    proc.Start()
                End If
            End If


        Catch ex As Exception
            ' Any failure to find, kill or start the process is reported to the user in a critical
            ' message instead of being logged.
            ShowMessage.ShowMsg("HUBO UN ERROR AL INTENTER ACTIVAR O REINICIAR EL SINCRONIZADOR" & vbNewLine & vbNewLine &
                                               "CONTÁCTE AL DEPARTAMENTO DE SISTEMAS POR FAVOR. EXTENSIÓN 110.", ShowMsgImage.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Exposes the Win32 GetActiveWindow and SetActiveWindow functions from user32 through Declare
    ''' Auto, passing window handles as Integer.
    ''' </summary>
    Public Class User32
        Public Declare Auto Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As Integer
        Public Declare Auto Function SetActiveWindow Lib "user32" Alias "SetActiveWindow" (ByVal hwnd As Integer) As Integer
    End Class

End Class
