Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' The outside services and programs, each reached through the program's own code: the Telegram
''' notice, the inventory e-mail, the database backup, the calculator, the sync program and the
''' updater. Needs the stand-ins running or in place (stubs/telegram/start.sh, stubs/smtp/start.sh,
''' stubs/programas/instalar.sh with the tests' folder), the seeded database and a display (Xvfb).
''' </summary>
Public Class ServiciosTests

    ''' <summary>
    ''' Root folder of the records the tests read back: telegram.txt for the notices and the
    ''' correo/new folder for the mails.
    ''' </summary>
    Private Const Registros As String = "/tmp/servicios/"

    ''' <summary>
    ''' The tests' constructor sets the session globals the program's code reads before each test.
    ''' "PRUEBA" reappears in the backup folder and dump names, and "S1" in the expected Telegram
    ''' line and mail subject.
    ''' </summary>
    Public Sub New()
        IP_System = "127.0.0.1"
        IDSucursal = 1
        IDUsuario = 1
        IDUsuarioSuc = 1
        nombreSuc = "PRUEBA"
        nSucursalCompleto = "S1"
    End Sub

    ''' <summary>
    ''' Opens its own connection for each statement, apart from the program's connection. It is used
    ''' only to seed and remove the update rows of ActualizacionArrancaElActualizador.
    ''' </summary>
    Private Shared Sub Ejecutar(sql As String)
        Using cn As New MySqlConnection("User ID=lannenex;Password=YOUR_PASSWORD;Host=127.0.0.1;Database=lannenex;")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Waits up to 20 seconds for condicion, answering each modal window with its default button.</summary>
    Private Shared Function Esperar(condicion As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 80
            ' The condition is checked before answering windows, so a condition already met
            ' returns without clicking anything.
            If condicion() Then Return True
            Responder()
            Threading.Thread.Sleep(250)
        Next
        ' One last check after the final sleep, so a condition met during the last wait still
        ' counts.
        Return condicion()
    End Function

    Private Shared Sub Responder()
        ' The open forms are copied to a list first because clicking a button can close a form,
        ' which would change Application.OpenForms while it is being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
        Next
        ' Lets the clicks' handlers and the closing of the windows run before the caller checks
        ' again.
        Application.DoEvents()
    End Sub

    ''' <summary>Runs accion while a timer answers the windows it opens.</summary>
    Private Shared Sub Respondiendo(accion As Action)
        Mientras(accion, AddressOf Responder, 500)
    End Sub

    Private Shared Sub Menu(handler As String)
        ' Calls the private handler by name on a new FormPrincipal with no sender, as a menu click
        ' would. The name must match exactly, trailing underscore included, or GetMethod returns
        ' Nothing and Invoke fails.
        Respondiendo(Sub() GetType(FormPrincipal).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New FormPrincipal(), {Nothing, EventArgs.Empty}))
    End Sub

    Private Shared Function Arranques(programa As String) As Integer
        ' With no launch record yet the count is 0. Tests compare the count before and after, so
        ' launches by earlier runs never satisfy them.
        If Not File.Exists("arranques.txt") Then Return 0
        Return File.ReadAllLines("arranques.txt").Count(Function(l) l.Contains(programa))
    End Function

    <Fact>
    Public Sub TelegramRegistraElMensajeConSuGrupo()
        Global.WindowsApplication1.My.MySettings.Default("TelegramApi") = "http://127.0.0.1:8081/"
        Dim texto As String = "prueba " & Guid.NewGuid().ToString("N")
        Dim telegram As New ClassTelegram()
        telegram.configuraMensaje(telegram.prOperativo, "", texto)
        ' The Guid in the text makes the line unique, so a record from an earlier run cannot
        ' match. The expected line is the group -3, a tab, then the branch name "S1 - " before the
        ' text.
        Assert.Contains("-3" & vbTab & "S1 - " & texto, File.ReadAllLines(Registros & "telegram.txt"))
    End Sub

    <Fact>
    Public Sub CorreoDeInventarioQuedaGuardado()
        ' Milliseconds make the subject unique, so the mail of this run is told apart from earlier
        ' ones in the folder.
        Dim fecha As String = Now.ToString("dd/MM/yyyy HH:mm:ss.fff")
        ' Without this the grid would carry an extra empty row for new entries besides the one
        ' article row.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        grid.Columns.Add("ARTICULO", "ARTICULO")
        grid.Columns.Add("DIFERENCIA", "DIFERENCIA")
        grid.Rows.Add("POLLO ENTERO", -2)
        Dim enviado As Boolean
        ' The call runs under the responder so any modal window it opens is closed and the call
        ' can return.
        Respondiendo(Sub() enviado = New ClassInventario().correoInventario(fecha, grid, True))
        Assert.True(enviado)
        Dim asunto As String = "Subject: Reporte de Inventario de Sucursal S1 " & fecha
        ' A mail file passes only if it has both this run's subject and the inventory address.
        Assert.Contains(Directory.GetFiles(Registros & "correo/new"), Function(m) File.ReadAllText(m).Contains(asunto) AndAlso File.ReadAllText(m).Contains("inventario@localhost"))
    End Sub

    <Fact>
    Public Sub RespaldoEscribeElVolcadoDondeLoNombra()
        ' "C:/Dropbox/PRUEBA" is not a rooted path here, so Path.Combine places it under the
        ' working directory, where the backup's dump is expected.
        Dim carpeta As String = Path.Combine(Environment.CurrentDirectory, "C:/Dropbox/PRUEBA")
        ' Dumps already present are counted so the wait below requires a new one.
        Dim antes As Integer = If(Directory.Exists(carpeta), Directory.GetFiles(carpeta, "PRUEBA_*.sql").Length, 0)
        Assert.True(New ClassFunciones().Respaldos(New ClassConexion()))
        ' Polls until the folder holds more dumps than before and one of them contains the text a
        ' finished dump ends with.
        Assert.True(Esperar(Function() Directory.Exists(carpeta) AndAlso Directory.GetFiles(carpeta, "PRUEBA_*.sql").Any(Function(f) File.ReadAllText(f).Contains("-- Dump completed")) AndAlso Directory.GetFiles(carpeta, "PRUEBA_*.sql").Length > antes))
    End Sub

    <Fact>
    Public Sub RespaldoPedidoOtraVezMientrasCorreNoFalla()
        Dim f As New FormPrincipal()
        ' The second request comes while the first may still be running. The test only requires
        ' that neither call throws.
        f.HacerRespaldo()
        f.HacerRespaldo()
        ' Pumps messages until the worker ends, so its completion handlers run inside this test
        ' and not in a later one.
        While f.WorkerRespaldos.IsBusy
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub CalculadoraAbreUnaVentana()
        ' Calculator processes already running are recorded by id so only the one opened by the
        ' menu is counted.
        Dim antes = Process.GetProcessesByName("xcalc").Select(Function(p) p.Id).ToList()
        Menu("TSCalculadora_Click_")
        Dim nuevas As New List(Of Process)
        Assert.True(Esperar(Function()
                                nuevas = Process.GetProcessesByName("xcalc").Where(Function(p) Not antes.Contains(p.Id)).ToList()
                                Return nuevas.Count > 0
                            End Function))
        ' The new window must still be alive a second later, so a process that exits at once fails
        ' the test.
        Threading.Thread.Sleep(1000)
        Assert.False(nuevas(0).HasExited)
        ' Every new calculator is killed so none outlives the test.
        nuevas.ForEach(Sub(p) p.Kill())
    End Sub

    <Fact>
    Public Sub SincronizadorArranca()
        Dim antes As Integer = Arranques("Sync_Sucursal.exe")
        Menu("TSActivarSincronizador_Click")
        Assert.True(Esperar(Function() Arranques("Sync_Sucursal.exe") > antes))
    End Sub

    <Fact>
    Public Sub ActualizacionArrancaElActualizador()
        ' The running version is set below the seeded update's version, so the update is offered
        ' and the updater is launched.
        Version_System = "1.1.5.5"
        ' REPLACE INTO lets a rerun overwrite rows left under id 9901 instead of failing on the
        ' key.
        Ejecutar("REPLACE INTO actualizacion (id_actualizacion, status, tipo, version) VALUES (9901, 1, 'S', '9.9.9.9')")
        Ejecutar("REPLACE INTO actualizacionsucursal (id_actualizacion, id_sucursal, status) VALUES (9901, 1, 1)")
        Try
            Dim antes As Integer = Arranques("ActualizadorPuntoVenta.exe")
            Menu("tFormActualizacion_Click")
            Assert.True(Esperar(Function() Arranques("ActualizadorPuntoVenta.exe") > antes))
        Finally
            ' Cleanup runs even when the assert fails, so the pending update does not reach later
            ' tests.
            VersionSiguiente = ""
            Ejecutar("DELETE FROM actualizacionsucursal WHERE id_actualizacion = 9901")
            Ejecutar("DELETE FROM actualizacion WHERE id_actualizacion = 9901")
        End Try
    End Sub

End Class
