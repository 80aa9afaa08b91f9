Imports MySql.Data.MySqlClient

''' <summary>
''' What every test shares: one value from the test database (db/setup.sh), the session of the
''' seeded administrator on branch 1, and the answer to the program's message boxes, which are
''' modal windows: each one left open is answered with its default button, and its text is kept
''' in Mensajes so that a test can read what the program said.
''' </summary>
Public Module Pruebas

    Public ReadOnly Mensajes As New List(Of String)
    ' One watchdog for each thread that runs tests: it ticks in that thread's message loops.
    <ThreadStatic> Private vigilante As Timer

    Public Function Campo(sql As String) As Object
        Using cn As New MySqlConnection("User ID=lannenex;Password=YOUR_PASSWORD;Host=127.0.0.1;Database=lannenex;")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs accion, which may open modal windows, while tick runs every ms milliseconds in this thread's message loops.</summary>
    Public Sub Mientras(accion As Action, tick As Action, Optional ms As Integer = 200)
        Using reloj As New Timer With {.Interval = ms}
            AddHandler reloj.Tick, Sub() tick()
            reloj.Start()
            accion()
        End Using
    End Sub

    ''' <summary>While accion runs, each authorisation window that opens is filled with the user and password and accepted.</summary>
    Public Sub Autorizar(usuario As String, clave As String, accion As Action)
        Mientras(accion, Sub()
                             For Each f As FormAutorizaciones In Application.OpenForms.OfType(Of FormAutorizaciones)().ToList()
                                 If f.Visible AndAlso f.txtUsuario.Text = "" Then
                                     f.txtUsuario.Text = usuario
                                     f.txtPassword.Text = clave
                                     f.btnAceptar.PerformClick()
                                 End If
                             Next
                         End Sub)
    End Sub

    ''' <summary>Runs one of the form's own private event handlers, as its control would.</summary>
    Public Sub Evento(f As Object, handler As String, Optional e As EventArgs = Nothing)
        f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    Public Sub Sesion()
        IP_System = "127.0.0.1"
        IDSucursal = 1
        IDUsuario = 1
        IDUsuarioSuc = 1
        IDUsuarioSupervisor = 1
        IDUsuarioSupervisorSuc = 1
        fecha = Today
        fechaHora = Now
        tipoImpresora = "NORMAL"
        If vigilante Is Nothing Then
            vigilante = New Timer With {.Interval = 300}
            AddHandler vigilante.Tick, AddressOf Contestar
            vigilante.Start()
        End If
    End Sub

    Private Sub Contestar(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' ShowMsg's window is a plain Form; MsgBox's is Mono's MessageBoxForm.
            If f.Visible AndAlso ((f.GetType() Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing) OrElse f.GetType().Name = "MessageBoxForm") Then
                Dim texto As String = String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                SyncLock Mensajes
                    Mensajes.Add(If(texto = "", f.Text, texto))
                End SyncLock
                If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
            End If
        Next
    End Sub

End Module
