' Wraps one MySQL connection for the application: the constructor builds its connection string
' from a host value, Conecta and Desconecta open and close it, and helpers run text commands,
' readers, tables and adapters on it. Helpers that return a reader leave the connection open, so
' callers close the reader and then call Desconecta, as the permission and lookup methods below
' do. Write helpers build INSERT or DELETE text and run it through manipuladorDatos. When those
' inserts raise MySqlException, Log and LogPinPad write to a text file through ClassFunciones
' instead. checarPedidos and ActualizarPendientes open their own short-lived connections and fill
' shared module-level values.
Imports MySql.Data.MySqlClient
Imports System.Configuration
Public Class ClassConexion
    ''' <summary>
    ''' Helper object used for the text-file fallback in Log and LogPinPad and for cambiarPermisos
    ''' in ValidaPermisos. ValidaPermisos replaces it with a new instance.
    ''' </summary>
    Private funciones As ClassFunciones
    'Instanciamos la variable de conexión
    Friend conexion As MySqlConnection
    ''' <summary>
    ''' Raised only by GetLastInsertId. It passes the Visual Basic Err object, the caught exception
    ''' and the SQL text, which is empty for non-MySQL exceptions.
    ''' </summary>
    Public Event MySqlError(ByVal Err As ErrObject, ByVal Ex As Exception, ByVal Sql As String)

    Private db As String

    ''' <summary>
    ''' Only builds the connection string. No server is contacted here; opening waits for Conecta.
    ''' </summary>
    Public Sub New()
        funciones = New ClassFunciones()
        Try
            conexion = New MySqlConnection

            ' The host is read once, at construction, so a later change to IP_System does not
            ' reach an instance that already exists.
            Dim ip As String = IP_System

            ' "allow user variables" lets statements use @variables. The 3600-second default
            ' timeout is overridden by creadorSentencia and GetLastInsertId, which both set
            ' CommandTimeout to 0.
            conexion.ConnectionString = "User ID=lannenex;Password=YOUR_PASSWORD;Host=" & ip & "; Database=lannenex; allow user variables = true;default command timeout=3600; CharSet=utf8;"

        Catch ex As MySqlException
            ' bandera_cnx is the shared flag that Conecta sets to True and Desconecta sets to
            ' False.
            ShowMessage.ShowMsg("NO SE HA PODIDO CONECTAR AL SERVIDOR", ShowMsgImage.Critical)
            bandera_cnx = False
        End Try
    End Sub

    ''' <summary>
    ''' Toggles DPAPI protection of the connectionStrings section in the configuration file of the
    ''' given executable. If the section is protected and Desencriptar is True, it is unprotected.
    ''' If the section is not protected, it is protected whatever Desencriptar says. If it is
    ''' protected and Desencriptar is False, nothing changes, but Save still runs.
    ''' </summary>
    Public Sub ConfigEncryption(exeConfigName As String, Optional Desencriptar As Boolean = False)
        ' Declare variables.
        Dim oConfiguration As Configuration = Nothing
        Dim oConnStrings As ConnectionStringsSection = Nothing

        Try
            ' Get the configuration object.
            oConfiguration = ConfigurationManager.OpenExeConfiguration(exeConfigName)

            ' Get the connection strings section.
            oConnStrings = CType(oConfiguration.GetSection("connectionStrings"), ConnectionStringsSection)

            ' Is the section protected?
            If oConnStrings.SectionInformation.IsProtected And Desencriptar Then
                ' Unprotect it.
                oConnStrings.SectionInformation.UnprotectSection()
            ElseIf Not oConnStrings.SectionInformation.IsProtected Then
                ' Is not protected, so encrypt it.
                oConnStrings.SectionInformation.ProtectSection("DataProtectionConfigurationProvider")
            End If

            ' Save the modified configuration.
            oConfiguration.Save()

        Catch excep As System.Exception
            ' Errors are written only to the console and are not rethrown, so the caller gets no
            ' signal that the call failed.
            Console.WriteLine(excep.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens only from the Closed state; a connection in any other state is left as it is. On a
    ''' MySqlException the user sees a message, nothing is rethrown, and bandera_cnx keeps its
    ''' previous value.
    ''' </summary>
    Public Sub Conecta()
        Try
            If conexion.State = ConnectionState.Closed Then
                conexion.Open()
                bandera_cnx = True
            End If
        Catch ex As MySqlException
            ShowMessage.ShowMsg("ERROR EN CONEXIÓN." + vbNewLine + "CONTÁCTE A SISTEMAS, POR FAVOR.", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when the connection is not Open, so callers can call it again after an earlier
    ''' close.
    ''' </summary>
    Public Sub Desconecta()
        If conexion.State = ConnectionState.Open Then
            conexion.Close()
            bandera_cnx = False
        End If
    End Sub

    ''' <summary>
    ''' Runs a non-query on the shared connection. It returns the affected-row count, or, when
    ''' EsInsert is True, the id from GetLastInsertId. The id must be read before Desconecta because
    ''' LAST_INSERT_ID belongs to the session. For example, an insert of one row that gets id 57
    ''' returns 57 with EsInsert and 1 without. If ExecuteNonQuery throws, Desconecta is skipped and
    ''' the connection stays open; Log and LogPinPad call Desconecta first for this reason.
    ''' </summary>
    Public Function manipuladorDatos(ByVal sentenciaSql As String, Optional ByVal EsInsert As Boolean = False) As Integer
        Conecta()
        Dim intRegistro As Integer = creadorSentencia(sentenciaSql).ExecuteNonQuery

        If EsInsert Then intRegistro = GetLastInsertId()
        Desconecta()

        Return intRegistro
    End Function

    ''' <summary>
    ''' Builds a Text command bound to conexion but does not open it. A CommandTimeout of 0 means
    ''' the command waits with no time limit.
    ''' </summary>
    Public Function creadorSentencia(ByVal sentenciaSql As String) As MySqlCommand
        Dim comando As New MySqlCommand
        comando.CommandText = sentenciaSql
        comando.CommandTimeout = 0   'para que el procedimiento no se caiga.
        comando.CommandType = System.Data.CommandType.Text
        comando.Connection = conexion

        Return comando
    End Function

    ''' <summary>
    ''' Opens the connection and returns a live reader, leaving the connection open. The caller must
    ''' close the reader and then call Desconecta.
    ''' </summary>
    Public Function consulta(ByVal sentenciaSql As String) As MySqlDataReader
        Conecta()
        'Función que realiza el proceso de consulta Select del Sql
        Return creadorSentencia(sentenciaSql).ExecuteReader

    End Function

    ''' <summary>
    ''' Fills a DataSet over the already-open connection and returns only its first table, so later
    ''' result sets of a multi-statement query are dropped. A statement that returns no result set
    ''' leaves Tables empty, and Tables(0) then throws.
    ''' </summary>
    Public Function DataTable(ByVal SentenciaSQL As String) As DataTable
        Dim ds As New DataSet
        Dim da As New MySqlDataAdapter
        Dim dt As DataTable

        Conecta()
        da.SelectCommand = creadorSentencia(SentenciaSQL)
        ' Because the connection is already open, Fill leaves it open, and the Desconecta that
        ' follows is what closes it.
        da.Fill(ds)
        dt = ds.Tables(0)
        Desconecta()

        Return dt
    End Function

    ''' <summary>
    ''' Only creates an adapter bound to conexion; the open and close around it run no query. When
    ''' the adapter is filled later, it opens and closes the connection itself if that connection is
    ''' closed.
    ''' </summary>
    Public Function DataAdapter(ByVal SentenciaSQL As String) As MySqlDataAdapter
        Conecta()
        Dim da As New MySqlDataAdapter(SentenciaSQL, conexion)
        Desconecta()
        Return da
    End Function


    ''' <summary>
    ''' Runs on conexion without calling Conecta, so it depends on the connection still being open
    ''' from the insert that came just before, as manipuladorDatos arranges. It returns -1 when no
    ''' row comes back, and 0 after raising MySqlError on failure. MySQL itself also reports 0 when
    ''' the session has made no auto-increment insert.
    ''' </summary>
    Public Function GetLastInsertId() As Long
        Try

            Dim LastInsertId As Long = 0

            Dim comando As New MySqlCommand
            comando.Connection = conexion
            comando.CommandText = "select last_insert_id()"
            comando.CommandTimeout = 0   'para que el procedimiento no se caiga.
            comando.CommandType = System.Data.CommandType.Text

            Dim dataReader As MySqlDataReader = comando.ExecuteReader

            If dataReader.Read Then
                ' LAST_INSERT_ID comes back as an unsigned 64-bit value, so it is converted
                ' explicitly to Long.
                LastInsertId = CLng(dataReader.Item(0))
            Else
                LastInsertId = -1
            End If

            dataReader.Close()

            Return LastInsertId
        Catch ex As MySqlException
            RaiseEvent MySqlError(Err, ex, "SELECT LAST_INSERT_ID()")
            Return 0
        Catch ep As System.Exception
            RaiseEvent MySqlError(Err, ep, "")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the AUTO_INCREMENT value that information_schema reports for the table, meaning the
    ''' next id to be assigned, in the given schema. Only the first row is used. If no row matches,
    ''' the method returns 0. The string read from the reader is converted implicitly to Integer.
    ''' </summary>
    Public Function ultimo_id(ByVal tabla As String, Optional ByVal db As String = "lannenex") As Integer
        Dim comando = New MySqlCommand
        Conecta()
        comando.Connection = conexion
        comando.CommandText = "select auto_increment from information_schema.tables where TABLE_SCHEMA='" + db + "' and TABLE_NAME='" + tabla + "'"
        comando.CommandType = CommandType.Text
        Dim dataReader As MySqlDataReader = comando.ExecuteReader
        Dim Identity As Integer
        While dataReader.Read
            Identity = dataReader.GetString("auto_increment")
            Exit While
        End While
        dataReader.Close()
        Desconecta()
        Return Identity
    End Function

    ''' <summary>
    ''' Treats Nothing as an empty string and escapes quotes and backslashes. The result is meant to
    ''' go inside a single-quoted SQL literal.
    ''' </summary>
    Private Function Escapar(ByVal valor As String) As String
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function

    ''' <summary>
    ''' DBNull and Nothing both end up as an empty string, so a NULL pinpad field is stored as ''.
    ''' </summary>
    Private Function EscaparValor(ByVal valor As Object) As String
        If valor Is DBNull.Value Then Return ""
        Return Escapar(CStr(valor))
    End Function

    ''' <summary>
    ''' Writes an audit row using the current user and branch globals. id and IDSucursal go in
    ''' unquoted, as numbers, and FECHA comes from the server clock.
    ''' </summary>
    Public Sub Bitacora(ByVal id As Integer, ByVal Tabla As String, ByVal Accion As String)
        manipuladorDatos("Insert into Bitacora set ID_USUARIO = '" & IDUsuario & "',  USUARIO = '" & Escapar(Usuario) & "',  ID_USUARIOSUCURSAL = '" & IDUsuarioSuc & "',  FECHA = NOW(),  ACCION = '" & Escapar(Accion) & "',  TABLA = '" & Escapar(Tabla) & "',  ID_REGISTRO = " & id & ",  ID_SUCURSAL = " & IDSucursal & "; ")

    End Sub
    ''' <summary>
    ''' Closes the shared connection first, so the insert below starts from a closed state even if
    ''' the failing caller left it open. Single quotes in Excepcion and Procedimiento become '*'
    ''' before escaping, while Forma is only escaped. Only a MySqlException falls back to the text
    ''' file; any other exception reaches the caller.
    ''' </summary>
    Public Sub Log(ByVal Excepcion As String, ByVal Forma As String, ByVal Procedimiento As String)
        Dim SQL As String = ""
        Dim rutaText As String = ""
        Try
            Desconecta()

            Excepcion = Replace(Excepcion, "'", "*")
            Procedimiento = Replace(Procedimiento, "'", "*")
            SQL = "Insert into log set " &
                   " FECHA = NOW(), " &
                   " EXCEPCION = '" & Escapar(Excepcion) & "', " &
                   " FORMA = '" & Escapar(Forma) & "', " &
                   " PROCEDIMIENTO = '" & Escapar(Procedimiento) & "', " &
                   " ID_USUARIO = '" & IDUsuario & "', " &
                   " ID_SUCURSAL = '" & IDSucursal & "' ; "
            ' Goes through manipuladorDatos, so the connection is opened and closed again around
            ' the insert.
            manipuladorDatos(SQL)
        Catch ex As MySqlException
            Desconecta()
            rutaText = "SQL: " & SQL & vbNewLine &
                " EXCEPCION: " & ex.Message
            ' guardarTxt receives the SQL that failed and the server message, so the log entry
            ' survives when the database cannot take it.
            funciones.guardarTxt("LOG", rutaText)
        End Try

    End Sub

    ''' <summary>
    ''' Logs only the first row of the pinpad response table; an empty table writes nothing. Each
    ''' named column must exist in DT: a missing one throws ArgumentException, which the
    ''' MySqlException catch does not handle.
    ''' </summary>
    Public Sub LogPinPad(ByVal DT As DataSetTicketVenta.dtRespuestaPinpadDataTable, ByVal ID_VENTA As String, ByVal Forma As String, ByVal Procedimiento As String)
        Dim SQL As String = ""
        Dim rutaText As String = ""
        Try
            If DT.Rows.Count > 0 Then
                Desconecta()
                Procedimiento = Replace(Procedimiento, "'", "*")
                SQL = "Insert into logpinpad set " &
                       " FECHAALTA = NOW(), " &
                       " FORMA = '" & Escapar(Forma) &
                        "', " & " PROCEDIMIENTO = '" & Escapar(Procedimiento) & "', " & " ID_USUARIO = '" & IDUsuario &
                        "', " & " ID_SUCURSAL = '" & IDSucursal &
                        "', " & " ID_VENTA = '" & Escapar(ID_VENTA) &
                        "', " & " m_paywresult = '" & EscaparValor(DT.Rows(0)("m_paywresult")) &
                        "', " & " m_paywcode = '" & EscaparValor(DT.Rows(0)("m_paywcode")) &
                        "', " & " m_text = '" & EscaparValor(DT.Rows(0)("m_text")) &
                        "', " & " m_getAffiliation = '" & EscaparValor(DT.Rows(0)("m_getAffiliation")) &
                        "', " & " m_getControlNumber = '" & EscaparValor(DT.Rows(0)("m_getControlNumber")) &
                        "', " & " m_GetCardType = '" & EscaparValor(DT.Rows(0)("m_GetCardType")) &
                        "', " & " m_GetCardBrand = '" & EscaparValor(DT.Rows(0)("m_GetCardBrand")) &
                        "', " & " m_GetIssuingBank = '" & EscaparValor(DT.Rows(0)("m_GetIssuingBank")) &
                        "', " & " m_GetAuthResult = '" & EscaparValor(DT.Rows(0)("m_GetAuthResult")) &
                        "', " & " m_GetAuthCode = '" & EscaparValor(DT.Rows(0)("m_GetAuthCode")) &
                        "', " & " m_GetAuthReqDate = '" & EscaparValor(DT.Rows(0)("m_GetAuthReqDate")) &
                        "', " & " m_GetCustRespDate = '" & EscaparValor(DT.Rows(0)("m_GetCustRespDate")) &
                        "', " & " m_GetAuthRespDate = '" & EscaparValor(DT.Rows(0)("m_GetAuthRespDate")) &
                        "', " & " m_GetBin = '" & EscaparValor(DT.Rows(0)("m_GetBin")) &
                        "', " & " m_GetPan = '" & EscaparValor(DT.Rows(0)("m_GetPan")) &
                        "', " & " m_GetCardExpireDate = '" & EscaparValor(DT.Rows(0)("m_GetCardExpireDate")) &
                        "', " & " m_GetEntryMode = '" & EscaparValor(DT.Rows(0)("m_GetEntryMode")) &
                        "', " & " m_GetCommConf = '" & EscaparValor(DT.Rows(0)("m_GetCommConf")) &
                        "', " & " m_GetPaywReference = '" & EscaparValor(DT.Rows(0)("m_GetPaywReference")) &
                        "' " & "; "
                manipuladorDatos(SQL)
            End If
        Catch ex As MySqlException
            Desconecta()
            rutaText = "SQL PINPAD: " & SQL & vbNewLine &
                " EXCEPCION: " & ex.Message
            funciones.guardarTxt("LOG", rutaText)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike consulta, this does not call Conecta, so the caller must already have opened the
    ''' connection and must close the reader and connection afterwards.
    ''' </summary>
    Public Function consultaFUNCTION(ByVal sentenciaSql As String) As MySqlDataReader
        'Función que realiza el proceso de consulta Select del Sql
        Return creadorSentencia(sentenciaSql).ExecuteReader
    End Function

    ''' <summary>
    ''' Looks up the user's profile flags for the form, keyed by Forma.Name. It reads columns 2 to 5
    ''' (INSERTAR, GUARDAR, ELIMINAR, EXCEL) from the first matching row. A flag equal to 1 enables
    ''' its button and any other value disables it. When no row matches, the buttons keep their
    ''' current state. ENTRAR, column 1, is not used here.
    ''' </summary>
    Public Sub PermisosBotones(ByVal Forma As Form, ByVal Insertar As ToolStripButton, ByVal Guardar As ToolStripButton, ByVal Eliminar As ToolStripButton, ByVal Excel As ToolStripButton)
        Dim Consulta As MySqlDataReader
        Consulta = Me.consulta(" Select F.ID_FORMA, ENTRAR, INSERTAR, GUARDAR, ELIMINAR, EXCEL from forma f  " &
                            " inner join perfildetalle p on (f.ID_FORMA = p.ID_FORMA)  " &
                            " inner join usuario u on (U.ID_PERFIL = p.ID_PERFIL) " &
                            " where FORMA = '" & Forma.Name & "' and ID_USUARIO = " & IDUsuario & "  ;")

        ' HasRows is checked before Read, so GetValue is never called when there is no row.
        If Consulta.HasRows Then
            Consulta.Read()
            If Consulta.GetValue(2) = 1 Then
                Insertar.Enabled = True
            Else
                Insertar.Enabled = False
            End If
            If Consulta.GetValue(3) = 1 Then
                Guardar.Enabled = True
            Else
                Guardar.Enabled = False
            End If
            If Consulta.GetValue(4) = 1 Then
                Eliminar.Enabled = True
            Else
                Eliminar.Enabled = False
            End If
            If Consulta.GetValue(5) = 1 Then
                Excel.Enabled = True
            Else
                Excel.Enabled = False
            End If
        End If
        ' The reader is closed before Desconecta, since closing the connection while the reader is
        ' still in use is not the intended order.
        Consulta.Close()
        Desconecta()
    End Sub

    ''' <summary>
    ''' Same profile lookup as PermisosBotones, fixed to the FormAltaPerfiles form. The button is
    ''' enabled only when ENTRAR, column 1, equals 1, and is left untouched when there is no row.
    ''' </summary>
    Public Sub BotonActivarPerfil(ByVal boton As Button)
        Dim Consulta As MySqlDataReader
        Consulta = Me.consulta("Select F.ID_FORMA, ENTRAR from forma f  " &
                            " inner join perfildetalle p on (f.ID_FORMA = p.ID_FORMA)  " &
                            " inner join usuario u on (U.ID_PERFIL = p.ID_PERFIL) " &
                            " where FORMA = 'FormAltaPerfiles' and ID_USUARIO = " & IDUsuario & "  ;")
        If Consulta.HasRows Then
            Consulta.Read()
            If Consulta.GetValue(1) = 1 Then
                boton.Enabled = True
            Else
                boton.Enabled = False
            End If
        End If

        Consulta.Close()
        Desconecta()
    End Sub


    ''' <summary>
    ''' Makes two passes over the same connection. The first finds the user's profile id, or 0 when
    ''' the user has no row. The second passes each perfildetalle row, in ID_FORMA order, to
    ''' cambiarPermisos. The first reader and the connection are closed in between because the
    ''' second query opens the connection again through consulta.
    ''' </summary>
    Public Sub ValidaPermisos(ByVal MenuStrip As MenuStrip)
        funciones = New ClassFunciones
        Dim Consulta As MySqlDataReader
        Dim ID_Perfil As Integer
        Consulta = Me.consulta("select U.NOMBRE, P.ID_PERFIL from usuario U inner join perfil P on (p.ID_PERFIL = U.ID_PERFIL) where U.ID_USUARIO=" & IDUsuario & ";")
        If Consulta.HasRows Then
            Consulta.Read()
            ID_Perfil = Consulta.GetValue(1)
        Else
            ID_Perfil = 0
        End If
        Consulta.Close()
        Desconecta()
        Consulta = Me.consulta("select ID_FORMA, ENTRAR from perfildetalle where ID_PERFIL=" & ID_Perfil & " order by ID_FORMA;")
        If Consulta.HasRows Then
            Dim ID_Forma As String
            Dim ID_Entrar As Integer
            While Consulta.Read()
                ID_Forma = Consulta.GetValue(0)
                ID_Entrar = Consulta.GetValue(1)
                funciones.cambiarPermisos(MenuStrip, ID_Forma, True, ID_Entrar)
            End While
        End If
        Consulta.Close()
        Desconecta()
    End Sub

    ''' <summary>
    ''' Returns True when the query yields at least one row; the values read are ignored. On a
    ''' MySqlException it closes the reader, logs the query text with the form name (Log also closes
    ''' the connection) and returns False. Other exceptions reach the caller.
    ''' </summary>
    Public Function devolverRegistro(ByVal form As String, ByVal Consulta As String) As Boolean
        Dim dataReader As MySqlDataReader = Nothing
        Dim isRecord As Boolean = False
        Try
            dataReader = Me.consulta(Consulta)
            If dataReader.HasRows Then
                dataReader.Read()
                isRecord = True
            End If
            dataReader.Close()
            Desconecta()
            Return isRecord
        Catch ex As MySqlException
            If dataReader IsNot Nothing Then dataReader.Close()
            Log(ex.Message, form, "devolverRegistro(" & Consulta & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string. No rows, or a DBNull in that column,
    ''' gives "". On a MySqlException it logs, shows a message and also returns "", so an empty
    ''' result and a failed query look the same to the caller.
    ''' </summary>
    Public Function DevolverCAMPO(ByVal form As String, ByVal Consulta As String) As String
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim result As String = ""
            dr = Me.consulta(Consulta)
            If dr.HasRows Then
                dr.Read()
                If dr.GetValue(0) IsNot DBNull.Value Then
                    result = CStr(dr.GetValue(0))
                End If
            End If
            dr.Close()
            Desconecta()
            Return result
        Catch ex As MySqlException
            If dr IsNot Nothing Then dr.Close()
            Log(ex.Message, form, "DevolverCAMPO(" & Consulta & ")")
            ShowMessage.ShowMsg("NO SE PUEDE REALIZAR LA BUSQUEDA " & vbNewLine &
                                "DEL CAMPO ESPECIFICADO. 'DEVOLVERCAMPO'", ShowMsgImage.Critical)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' texto and id must name columns returned by the query, because they become the combo's
    ''' display and value members over the bound table.
    ''' </summary>
    Public Sub LlenarCombo(ByVal consulta As String, ByVal combo As ComboBox, ByVal texto As String, ByVal id As String)
        combo.DataSource = DataTable(consulta)
        combo.DisplayMember = texto
        combo.ValueMember = id
    End Sub

    ''' <summary>
    ''' Records an authorization. usuario and usuariosuc are stored as quoted strings, tabla goes
    ''' into FORMA and id into FOLIOCONSULTA. The branch comes from the global IDSucursal.
    ''' </summary>
    Public Sub Autorizaciones(ByVal id_autoriza As Integer, ByVal id_sucursalautoriza As Integer, ByVal id As Integer, ByVal tabla As String, ByVal motivo As String, ByVal usuario As String, ByVal usuariosuc As String)
        manipuladorDatos("Insert into autorizaciones set " & " ID_SUCURSAL = '" & IDSucursal & "', ID_USUARIO = '" & Escapar(usuario) & "',  ID_USUARIOSUCURSAL = '" & Escapar(usuariosuc) & "',  ID_USUARIOAUTORIZA = '" & id_autoriza & "',  ID_USUARIOAUTORIZASUCURSAL = '" & id_sucursalautoriza & "',  FORMA = '" & Escapar(tabla) & "',  FOLIOCONSULTA = '" & id & "',  DESCRIPCION = '" & Escapar(motivo) & "',  FECHAALTA =NOW() ; ")
    End Sub
    ''' <summary>
    ''' Any exception from Ping, such as an unresolvable host or no network, counts as unreachable.
    ''' </summary>
    Public Function dame_pi(ip As String) As Boolean
        Try
            If My.Computer.Network.Ping(ip) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports today's orders that the plant server has received from this branch. It first finds
    ''' the host of the active server branch. An empty host makes it do nothing. A host that does
    ''' not answer ping gets an alert. Otherwise it opens a separate connection on that host and
    ''' shows the message after closing that connection.
    ''' </summary>
    Public Sub checarPedidos()
        Dim ip As String = ""
        Dim centro As Boolean = False
        Dim comando As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim mensaje As String = ""
        Dim conplanta As New MySqlConnection
        Try


            ' Goes through the shared connection and DevolverCAMPO, so a lookup error gives "" and
            ' the method quietly does nothing.
            ip = DevolverCAMPO("ClassConexion", "select ip from sucursal where servidor=1 and status=1 limit 1;")

            If Trim(ip).Length > 0 Then
                If dame_pi(ip) Then
                    ' The separate connection uses another database and a 200-second connect
                    ' timeout; conexion is not touched.
                    conplanta.ConnectionString = "User ID=lannenex;Password=YOUR_PASSWORD;Host=" & ip & "; Database=lannenexadministrativo; allow user variables = true; Connect Timeout=200;"
                    If conplanta.State = ConnectionState.Closed Then
                        conplanta.Open()
                        centro = True
                    End If
                    If centro Then
                        ' GROUP_CONCAT without GROUP BY always returns exactly one row. That value
                        ' is NULL when no order matches, which leads to the "no orders today"
                        ' message below.
                        comando.CommandText = "select group_concat(concat('FOLIO: ',p.id_pedidosucursal,' PEDIDO A ',s.nombre)) as folios  from pedidosucursal p " &
                            " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " &
                            " where p.id_sucursal='" & IDSucursal & "' and p.enviado=1 and p.status=1 and date(p.fechaalta)=curdate();"
                        comando.CommandTimeout = 0   'para que el procedimiento no se caiga.
                        comando.CommandType = System.Data.CommandType.Text
                        comando.Connection = conplanta
                        If conplanta.State = ConnectionState.Open Then
                            dr = comando.ExecuteReader

                            If dr.HasRows Then
                                While dr.Read
                                    If Not dr.GetValue(0) Is DBNull.Value Then
                                        mensaje = "Folio(s) recibido(s) en planta: " & dr.GetValue(0)
                                    Else
                                        mensaje = "NO SE HA RECIBIDO NINGÚN FOLIO DE PEDIDO EN PLANTA DEL DÍA DE HOY"
                                    End If
                                End While
                            Else
                                mensaje = "NO SE HA RECIBIDO NINGÚN FOLIO DE PEDIDO EN PLANTA DEL DÍA DE HOY"
                            End If
                            dr.Close()
                        End If
                        If conplanta.State = ConnectionState.Open Then
                            conplanta.Close()
                            centro = False
                        End If
                        ShowMessage.ShowMsg(mensaje, ShowMsgImage.Info)
                    End If
                    If conplanta.State = ConnectionState.Open Then
                        conplanta.Close()
                        centro = False
                    End If

                Else
                    ShowMessage.ShowMsg("ERROR AL TRATAR CONECTAR CON LA PLANTA", ShowMsgImage.Alert)
                End If
            End If
            ' Disposed on the normal path here and in the Catch on the error path. Any exception
            ' is logged and nothing is shown to the user.
            conplanta.Dispose()
        Catch ex As Exception
            conplanta.Close()
            conplanta.Dispose()
            Log(ex.Message, "ClassConexion", "checarPedidos()")
        End Try


    End Sub

    ''' <summary>
    ''' Same binding as LlenarCombo, applied to a ListBox.
    ''' </summary>
    Public Sub LlenarList(ByVal consulta As String, ByVal list As ListBox, ByVal texto As String, ByVal id As String)
        list.DataSource = DataTable(consulta)
        list.DisplayMember = texto
        list.ValueMember = id
    End Sub

    ''' <summary>
    ''' Deletes sent rows whose date is at or before five days ago. For example, at 14:00 on day 10
    ''' the cutoff is day 5 at 14:00; date(fechaalta) for day 5 becomes day 5 at 00:00, which is
    ''' earlier, so day-5 rows are deleted and day-6 rows are kept. Returns False only after logging
    ''' an exception.
    ''' </summary>
    Public Function eliminaConsultasql() As Boolean
        Try
            manipuladorDatos("delete from consultasql where enviado=1 and date(fechaalta) < date_add(now(),interval -5 day);")
        Catch ex As Exception
            Log(ex.Message, "ClassConexion", "eliminaConsultasql()")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the shared pending-sales state: tablaPendientes, pendMostrador, pendTelefono, the
    ''' datos message and mostrarAlerta. It reads today's unpaid ventatmp rows that this branch
    ''' sent, through a separate connection on IP_System with its own login. It returns True even
    ''' when the host is empty or mostrarAviso is False. An exception clears mostrarAlerta, is
    ''' logged and returns False.
    ''' </summary>
    Public Function ActualizarPendientes() As Boolean
        Dim ip As String = ""
        Dim centro As Boolean = False
        Dim comando As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim mensaje As String = ""
        Dim conplanta As New MySqlConnection
        Try
            ' The columns are added only once, on the first call, checked through id_venta. Their
            ' order matches the Rows.Add call below.
            If Not tablaPendientes.Columns.Contains("id_venta") Then
                With tablaPendientes
                    .Columns.Add("id_venta", Type.GetType("System.Int32"))
                    .Columns.Add("id_sucursal", Type.GetType("System.Int32"))
                    .Columns.Add("pasoporel", Type.GetType("System.Int32"))
                    .Columns.Add("diferencia", Type.GetType("System.Int32"))
                    .Columns.Add("recibido", Type.GetType("System.Int32"))
                    .Columns.Add("notebajes", Type.GetType("System.Int32"))
                End With
            End If
            ' The reset runs before any connection attempt, so a failed or skipped query leaves
            ' zero counts and an empty message rather than stale ones.
            pendMostrador = 0
            pendTelefono = 0
            datos = ""

            mostrarAlerta = False

            tablaPendientes.Rows.Clear()
            ip = IP_System

            If Trim(ip).Length > 0 Then
                conplanta.ConnectionString = "User ID=consultas;Password=YOUR_PASSWORD;Host=" & ip & "; Database=lannenex; allow user variables = true; Connect Timeout=200;"
                If conplanta.State = ConnectionState.Closed Then
                    conplanta.Open()
                    centro = True
                End If
                If centro Then
                    If mostrarAviso Then

                        ' diferencia is the number of seconds from now until fechaentrega, and it
                        ' is negative once the delivery time has passed.
                        comando.CommandText = "select id_venta,id_sucursal, pasoporel,time_to_sec(TIMEDIFF(fechaentrega,now())) as diferencia, recibido,notebajes from ventatmp where status=1 and id_sucursalenvia = '" & IDSucursal & "'  and date(fechaentrega)=date(now()) and cobrado=0;"
                        comando.CommandTimeout = 0   'para que el procedimiento no se caiga.
                        comando.CommandType = System.Data.CommandType.Text
                        comando.Connection = conplanta
                        If conplanta.State = ConnectionState.Open Then
                            dr = comando.ExecuteReader

                            If dr.HasRows Then
                                tablaPendientes.Rows.Clear()
                                While dr.Read

                                    tablaPendientes.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5))

                                End While

                                ' Branch order matters. Rows with pasoporel 0 and notebajes 1
                                ' count toward mostrador before the two telephone branches can
                                ' take them. Received rows count only when diferencia is at or
                                ' below minutosAviso converted to seconds.
                                ' Values other than 0 and 1 are not counted.
                                For Each venta As DataRow In tablaPendientes.Rows

                                    ' For example, with minutosAviso = 30 the threshold is 1800
                                    ' seconds. A received telephone row (0,1,0) due in 25 minutes
                                    ' has diferencia 1500 and counts. The same row due in 40
                                    ' minutes has 2400 and does not. A row that is already overdue
                                    ' always counts.
                                    If venta("pasoporel") = 1 And venta("recibido") = 0 Then
                                        pendMostrador += 1
                                        mostrarAlerta = True
                                    ElseIf venta("pasoporel") = 1 And venta("recibido") = 1 Then
                                        If venta("diferencia") <= minutosAviso * 60 Then
                                            pendMostrador += 1
                                            mostrarAlerta = True
                                        End If
                                    ElseIf venta("pasoporel") = 0 And venta("recibido") = 0 And venta("notebajes") = 1 Then '0,0,1
                                        pendMostrador += 1
                                        mostrarAlerta = True
                                    ElseIf venta("pasoporel") = 0 And venta("recibido") = 1 And venta("notebajes") = 1 Then '0,1,1
                                        If venta("diferencia") <= minutosAviso * 60 Then
                                            pendMostrador += 1
                                            mostrarAlerta = True
                                        End If
                                    ElseIf venta("pasoporel") = 0 And venta("recibido") = 0 Then '0,0
                                        pendTelefono += 1
                                        mostrarAlerta = True
                                    ElseIf venta("pasoporel") = 0 And venta("recibido") = 1 Then ' 0, 1
                                        If venta("diferencia") <= minutosAviso * 60 Then
                                            pendTelefono += 1
                                            mostrarAlerta = True
                                        End If

                                    End If

                                Next
                                ' The telephone line comes before the counter line, using the
                                ' singular at exactly 1 and the plural above 1. A count of zero
                                ' adds nothing.
                                If pendTelefono = 1 Then
                                    datos += " HAY " & pendTelefono & " VENTA PENDIENTE PARA TELEFONO " & vbNewLine & vbNewLine
                                ElseIf pendTelefono > 1 Then
                                    datos += " HAY " & pendTelefono & " VENTAS PENDIENTES PARA TELEFONO " & vbNewLine & vbNewLine
                                End If

                                If pendMostrador = 1 Then
                                    datos += " HAY " & pendMostrador & " VENTA PENDIENTE PARA MOSTRADOR " & vbNewLine & vbNewLine
                                ElseIf pendMostrador > 1 Then
                                    datos += " HAY " & pendMostrador & " VENTAS PENDIENTES PARA MOSTRADOR " & vbNewLine & vbNewLine
                                End If

                            End If
                            dr.Close()
                        End If
                    End If
                End If
                ' Closing here covers the case where mostrarAviso is False and no query ran.
                If conplanta.State = ConnectionState.Open Then
                    conplanta.Close()
                    centro = False
                End If
            End If
        Catch ex As Exception
            conplanta.Close()
            mostrarAlerta = False
            Log(ex.Message, "ClassConexion", "ActualizarPendientes()")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the newest active system-type update assigned to this branch is greater
    ''' than Version_System. Any exception gives False. Errors from the query itself are already
    ''' turned into "" by DevolverCAMPO.
    ''' </summary>
    Public Function actualizarSistema() As Boolean
        Dim version As String = ""
        Try

            version = DevolverCAMPO("ClassConexion", "select  a.version from actualizacion a inner join actualizacionsucursal ac on (ac.id_actualizacion=a.id_actualizacion) where a.tipo='S' AND a.status=1 AND ac.ID_SUCURSAL='" & IDSucursal & "' and ac.status=1 ORDER BY a.id_actualizacion desc limit 1;")
            If Trim(version).Length > 0 Then
                VersionSiguiente = version
            End If
            ' Versions are compared numerically by component when both parse, otherwise as strings. When the query finds nothing, the
            ' VersionSiguiente from an earlier call is kept.
            If Trim(VersionSiguiente).Length > 0 And EsVersionMayor(VersionSiguiente, Version_System) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Example: "1.10.0" against "1.9.5" parses and gives True, while a plain string comparison
    ''' would give False because '1' sorts before '9'. System.Version needs two to four numeric
    ''' parts, so a value such as "2" on its own falls back to the string comparison.
    ''' </summary>
    Private Function EsVersionMayor(ByVal siguiente As String, ByVal actual As String) As Boolean
        Dim vSig As System.Version = Nothing
        Dim vAct As System.Version = Nothing
        If System.Version.TryParse(Trim(siguiente), vSig) AndAlso System.Version.TryParse(Trim(actual), vAct) Then
            Return vSig > vAct
        End If
        Return siguiente > actual
    End Function

    ''' <summary>
    ''' "Form" in ventana becomes a space before uppercasing, so "FormVentas" is stored as "
    ''' VENTAS". The replacement is case-sensitive, so a lowercase "form" stays. Any exception
    ''' returns False and is not logged.
    ''' </summary>
    Public Function auditoriaSystem(ventana As String, sistema As String, movimiento As String) As Boolean
        Try
            manipuladorDatos("insert into auditoria set " &
                             "id_sucursal='" & IDSucursal & "', " &
                             "id_usuario='" & IDUsuario & "', " &
                             "id_usuariosucursal='" & IDUsuarioSuc & "', " &
                             "fechaalta=now(), " &
                             "ventana='" & Escapar(Replace(ventana, "Form", " ").ToUpper) & "', " &
                             "sistema='" & Escapar(sistema.ToUpper) & "', " &
                             "movimiento='" & Escapar(movimiento.ToUpper) & "';")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Grants access only when the global IDPerfil has an active perfildetalle row for this window
    ''' name at window level (id_ventanadetalle is null) under an active, non-administrative
    ''' catalog. Any denial, including a query error that devolverRegistro reports as False, shows
    ''' the security message.
    ''' </summary>
    Public Function tienePermisoVentana(forma As String, ventana As String) As Boolean
        Dim result As Boolean
        Try
            result = False

            result = devolverRegistro(forma, "select v.id_ventana from ventana v inner join catalogos c on (c.id_catalogos=v.id_catalogo) inner join perfildetalle p on (p.id_ventana=v.id_ventana) where p.id_perfil='" & IDPerfil & "' and p.status=1 and c.administrativo=0 and c.status=1 and v.status=1 and v.formname='" & Escapar(ventana) & "' and p.id_ventanadetalle is null limit 1;")

            If result = False Then
                ShowMessage.ShowMsg("NO TIENE PERMISO DE ACCEDER A ESA VENTANA" & vbNewLine & "CONTACTE A SISTEMAS POR FAVOR", ShowMsgImage.Security)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Keeps five full days. For example, on day 10 the cutoff is the date day 5, so rows dated day
    ''' 4 or earlier are deleted and day 5 is kept. Compare eliminaConsultasql, whose datetime
    ''' cutoff also removes day 5.
    ''' </summary>
    Public Function eliminarBitacora() As Boolean
        Try
            manipuladorDatos("delete from bitacora where date(fecha) < date_add(date(now()), interval -5 day);")
            Return True
        Catch ex As Exception
            Log(ex.Message, "ClassConexion", "eliminarBitacora()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Chooses a dialog from the LECTOR_HUELLA setting: the simple one when the setting is 1, the
    ''' full one otherwise. The return value tells which dialog ran, not what the user did in it.
    ''' The supervisor ids are zeroed before either dialog opens, so a nonzero value afterwards was
    ''' written during the dialog.
    ''' </summary>
    Public Function permisoCoordinador() As Boolean
        Dim res As Boolean = False
        Try
            If devolverRegistro("ClassConexion", "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1 LIMIT 1;") Then
                IDUsuarioSupervisor = 0
                IDUsuarioSupervisorSuc = 0
                FormAutorizacionesSimples.opcion = "COORDINADOR"
                ' opcion is set on the same form instance that ShowDialog then opens modally.
                FormAutorizacionesSimples.ShowDialog()
                res = True
            Else
                IDUsuarioSupervisor = 0
                IDUsuarioSupervisorSuc = 0
                FormAutorizaciones.opcion = "COORDINADOR"
                FormAutorizaciones.ShowDialog()
                res = False
            End If
            Return res
        Catch ex As Exception
            IDUsuarioSupervisor = 0
            IDUsuarioSupervisorSuc = 0
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inserts the event with EsInsert set, so NoSuceso holds the new id. It then reads the report
    ''' type of the acceptance criterion and reloads the event joined with its branch name. The left
    ''' join keeps the row even when no matching user exists. Any exception is logged with the
    ''' procedure name.
    ''' </summary>
    Public Sub GuardarSuceso(ByVal IDSucursal As Integer, ByVal Sistema As String, ByVal Forma As String, ByVal Procedimiento As String, ByVal IDCriterioAceptacion As Integer, ByVal IDMotivo As Integer, ByVal Detalles As String, ByVal IDUsuario As Integer, ByVal IDUsuarioSucursal As Integer, Optional ByVal opcionCorreos As Int16 = 0)
        Dim funCorreo As New ClassCorreoSucesos
        Dim dtSuceso As DataTable
        Dim NoSuceso, TipoInforme As String

        Try
            NoSuceso = manipuladorDatos("Insert Into Sucesos" &
                     "(id_sucursal,sistema,forma,procedimiento, id_criterioaceptacion, id_motivo,detalles,fechaalta,id_usuario,id_usuariosucursal,status) " &
                    "Values (" & IDSucursal & ", '" & Escapar(Sistema) & "', '" & Escapar(Forma) & "', '" & Escapar(Procedimiento) & "', " & IDCriterioAceptacion & " ," & IDMotivo & ",'" & Escapar(Detalles) & "',now()," &
                    ModuloVariablesGlobales.IDUsuario & "," & IDUsuarioSuc & ",1)", True)

            TipoInforme = DevolverCAMPO("ClassConexion", "Select tipo_informe from criterios_aceptacion where id_criterioaceptacion = " & IDCriterioAceptacion)
            dtSuceso = DataTable("Select ID_Suceso, su.ID_Sucursal, Sistema, s.nombre as Sucursal, procedimiento, detalles, u.nombre as Usuario, su.fechaalta From Sucesos su " &
                                   "inner join sucursal s on su.id_sucursal = s.id_sucursal " &
                                   "left join usuario u on su.id_usuario = u.id_usuario and su.id_usuariosucursal = u.id_sucursal " &
                                   "Where id_suceso = " & NoSuceso & " and su.id_sucursal = " & IDSucursal)


            If TipoInforme = "INMEDIATO" Then
            End If

        Catch ex As Exception
            Log(ex.Message, "ClassConexion", "GuardarSuceso")
        End Try

    End Sub

End Class
