' Keeps one customer's data in public fields and moves it to and from MySQL tables through the
' ClassConexion helper. Saving runs in a fixed order: telephone, then postal code, then
' neighbourhood. Each is looked up by value and inserted only when no active row exists. The ids
' they return, each paired with the branch that created the row, become the foreign keys of the
' CLIENTE insert or update, and a loyalty card is registered last. Loading runs the other way:
' BusquedaCliente copies a local, web or app customer into the fields, and then BuscarCP and
' HorarioCierreSucursal fill in the postal code, locality, serving branch and closing time.
' Callers set the fields before AltaCliente or ModificarCliente, and set id_cliente or
' id_clienteremoto plus id_clientesucursal before BusquedaCliente.
Imports MySql.Data.MySqlClient

Public Class ClassCliente
    ''' <summary>
    ''' One helper instance serves every method. Each lookup closes its reader and calls Desconecta
    ''' before the next statement, so chained calls (AltaTelefono, AltaCP, AltaColonia, then the
    ''' insert) run one after another without a reader left open.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Ids are kept as strings because they are concatenated into SQL and tested with Trim(...) =
    ''' "" to decide whether a record is already identified; a blank value means not known.
    ''' </summary>
    Public id_cliente, nombre, apellido, calle, numero, telefono, detalles, email, comentario As String
    ''' <summary>
    ''' A blank id_colonia makes AltaCliente and ModificarCliente find or create the neighbourhood
    ''' by the colonia name; a non-blank one is used as given, together with id_coloniasucursal. A
    ''' blank tarjetaPuntos skips card creation.
    ''' </summary>
    Public id_colonia, colonia, num_interior, extension, id_coloniasucursal, id_clientesucursal, tarjetaPuntos As String
    Public codigopostal, formulario As String
    ''' <summary>
    ''' Text of CAST(HORASALIDA AS CHAR(10)) as read by BuscarCP or HorarioCierreSucursal;
    ''' limpiaVariablesCliente empties it.
    ''' </summary>
    Public horaCierreSucursal As String
    ''' <summary>
    ''' idSucursal is the branch used for the closing-time query. BuscarCP takes it from the postal
    ''' code row, and otherwise it falls back to ModuloVariablesGlobales.IDSucursal. localidad is
    ''' passed to AltaCP as the city id of a new postal code.
    ''' </summary>
    Public status, localidad, idSucursal As Integer
    ''' <summary>
    ''' Set only by BusquedaCliente after it has copied a row; encontroColonia additionally requires
    ''' a non-blank colonia id.
    ''' </summary>
    Public encontro As Boolean
    Public encontroColonia As Boolean
    Public id_clienteremoto As String
    ''' <summary>
    ''' Delivery cost of the loaded neighbourhood. limpiaVariablesCliente does not reset it, so it
    ''' keeps the last value until a search finds a colonia again.
    ''' </summary>
    Public preciocolonia As Decimal = 0D

    ''' <summary>
    ''' Nothing becomes "" so unset optional fields produce an empty literal. Other strings go
    ''' through MySqlHelper.EscapeString so that quotes and backslashes inside them stay within the
    ''' quoted SQL value.
    ''' </summary>
    Private Function Escapar(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Returns the pair [cp id, branch that registered it] for the code, creating the row when no
    ''' active one matches. On a hit, each matching row appends two values, so duplicates make the
    ''' list longer than two and callers read only the first pair. On a miss, sucursal is stored as
    ''' ID_SUCURSAL and ciudad as ID_CIUDAD. On MySqlException the error is logged under form, and
    ''' the list is returned as it stood, possibly empty.
    ''' </summary>
    Function AltaCP(ByVal cp As String, ByVal sucursal As Integer, ByVal ciudad As Integer, ByVal form As String) As ArrayList
        Dim consultaCp As MySqlDataReader
        Dim consultaNoCP As String = ""
        Dim respuestaArray As New ArrayList
        Dim Resultado As String = ""

        Try
            respuestaArray.Clear()

            'primero verificamos que el cp exista
            consultaCp = cnx.consulta("SELECT ID_CP, ID_SUCURSALALTA FROM cp WHERE cp='" & Escapar(cp) & "' AND status=1;")
            ' Column 0 is the id and column 1 the registering branch, matching the order callers
            ' index with (0) and (1).
            If consultaCp.HasRows Then
                While consultaCp.Read
                    respuestaArray.Add(consultaCp.GetValue(0))
                    respuestaArray.Add(consultaCp.GetValue(1))
                End While
            End If
            ' The reader is closed and the connection released before any insert is issued.
            consultaCp.Close() : cnx.Desconecta()

            ' An empty list here means no active row has this code, so one is created.
            If respuestaArray.Count <= 0 Then
                'creamos el cp si no existe
                consultaNoCP = " INSERT INTO CP SET CP = '" & Escapar(cp) & "', " & _
                                " ID_SUCURSALALTA = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                " ID_SUCURSAL = '" & sucursal & "', " & _
                                " ID_CIUDAD = " & ciudad & ", " & _
                                " STATUS=1, " & _
                                " FECHAALTA = NOW()  ;"
                ' Whatever manipuladorDatos returns when called with True is taken as the new
                ' row's id, both in the result and in the audit entry below.
                Resultado = cnx.manipuladorDatos(consultaNoCP, True)
                respuestaArray.Add(Resultado)
                ' ID_SUCURSALALTA was written from this same global value, so the pair equals what
                ' a later lookup of this code would return. Example: a code first entered at
                ' branch 3 comes back as [newId, 3] now and later.
                respuestaArray.Add(ModuloVariablesGlobales.IDSucursal)

                ' The audit entry is keyed by the id just returned, under table CP and action
                ' INSERT.
                cnx.Bitacora(respuestaArray(0), "CP", "INSERT")
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, form, "AltaCP")
            ShowMessage.ShowMsg("NO SE PUDO DAR DE ALTA CORRECTAMENTE EL CODIGO POSTAL", ShowMsgImage.Critical)
        End Try

        ' Example: an existing active code with id 15 registered by branch 2 returns [15, 2]; a
        ' failed lookup returns an empty list, which AltaCliente detects with Count < 2.
        Return respuestaArray

    End Function


    ''' <summary>
    ''' Same find-or-create pattern for a phone number, returning [id_telefono, id_sucursal]. Lookup
    ''' matches the exact string given, so callers trim it first. New rows get ID_TELEFONOREMOTO '0'
    ''' and the current global branch. Errors are logged, a message is shown, and the possibly empty
    ''' list is returned.
    ''' </summary>
    Function AltaTelefono(ByVal tel As String, ByVal sucursal As Integer, ByVal form As String) As ArrayList
        Dim consultaTelefono As MySqlDataReader
        Dim consultaNoTelefono As String = ""
        Dim respuestaArray As New ArrayList
        Dim resultado As String = ""

        Try
            respuestaArray.Clear()

            'primero verificamos que el telefono exista
            consultaTelefono = cnx.consulta("SELECT id_telefono, id_sucursal FROM telefono WHERE telefono='" & Escapar(tel) & "' AND status=1;")
            If consultaTelefono.HasRows Then
                While consultaTelefono.Read
                    respuestaArray.Add(consultaTelefono.GetValue(0))
                    respuestaArray.Add(consultaTelefono.GetValue(1))
                End While
            End If
            consultaTelefono.Close() : cnx.Desconecta()

            ' Only when no active row carries this number is a new one inserted; otherwise the
            ' first existing pair is reused.
            If respuestaArray.Count <= 0 Then
                'creamos el telefono si no existe
                consultaNoTelefono = " INSERT INTO TELEFONO SET ID_TELEFONOREMOTO = '0', " & _
                                " TELEFONO = '" & Escapar(tel) & "', " & _
                                " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                " STATUS=1, " & _
                                " FECHAALTA = NOW()  ;"
                resultado = cnx.manipuladorDatos(consultaNoTelefono, True)
                respuestaArray.Add(resultado)
                respuestaArray.Add(ModuloVariablesGlobales.IDSucursal)

                ' Audited under TELEFONO with the id returned by the insert.
                cnx.Bitacora(respuestaArray(0), "TELEFONO", "INSERT")

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, form, "AltaTelefono")
            ShowMessage.ShowMsg("NO SE PUDO DAR DE ALTA CORRECTAMENTE EL TELÉFONO", ShowMsgImage.Critical)
        End Try

        Return respuestaArray
    End Function

    ''' <summary>
    ''' Find-or-create for a neighbourhood, returning [id_colonia, ID_SUCURSAL]. The lookup matches
    ''' the name alone across all active colonias, not the postal code, so the same name under
    ''' another code reuses the existing row. A new row stores cp in ID_CP and cpSucursal in
    ''' ID_CPSUCURSAL, which is the pair BuscarCP later joins back to the cp table.
    ''' </summary>
    Function AltaColonia(ByVal col As String, ByVal cp As Integer, ByVal form As String, ByVal sucursal As String, ByVal cpSucursal As String, Optional ByVal iColor As Integer = 0) As ArrayList
        Dim consulta As MySqlDataReader
        Dim consultaNo As String = ""
        Dim resultado As String = ""
        Dim respuestaArray As New ArrayList
        Dim cols As String = ""

        Try
            respuestaArray.Clear()
            'primero verificamos que la colonia exista
            consulta = cnx.consulta("SELECT id_colonia, ID_SUCURSAL FROM colonia WHERE nombre='" & Escapar(col) & "' AND status=1;")
            If consulta.HasRows Then
                While consulta.Read
                    respuestaArray.Add(consulta.GetValue(0))
                    respuestaArray.Add(consulta.GetValue(1))
                End While
            End If
            consulta.Close()
            cnx.Desconecta()

            If respuestaArray.Count <= 0 Then
                ' The fragment ends in ", " so that it fits between FECHAALTA and ID_SUCURSAL;
                ' with the default 0 the color column is simply left out of the SET list.
                If iColor <> 0 Then cols = " id_color='" & iColor & "', "
                'creamos la colonia si no existe
                consultaNo = " INSERT INTO COLONIA SET NOMBRE = '" & Escapar(col) & "', " & _
                                " ID_CP = '" & cp & "', " & _
                                " ID_CPSUCURSAL='" & Escapar(cpSucursal) & "', STATUS=1, " & _
                                " FECHAALTA = NOW(), " & cols & _
                                " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "'  ;"
                ' As in AltaCP, the insert's return value becomes the id in the result and in the
                ' audit entry.
                resultado = cnx.manipuladorDatos(consultaNo, True)
                respuestaArray.Add(resultado)
                respuestaArray.Add(ModuloVariablesGlobales.IDSucursal)

                cnx.Bitacora(respuestaArray(0), "COLONIA", "INSERT")
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, form, "AltaColonia")
            ShowMessage.ShowMsg("NO SE PUDO DAR DE ALTA CORRECTAMENTE LA COLONIA", ShowMsgImage.Critical)
        End Try

        Return respuestaArray

    End Function

    ''' <summary>
    ''' Ensures an active loyalty card with this number exists and returns the number read back from
    ''' tarjetapuntos, not its id. An existing card is left as it is, so its owner fields are not
    ''' changed to id_cliente. A new card starts with SALDO 0 and the current branch. The method
    ''' returns "" when a MySqlException occurs before the final read.
    ''' </summary>
    Function AltaMonedero(ByVal numero As String, ByVal id_cliente As Integer, ByVal id_clientesucursal As Integer, ByVal form As String) As String
        Dim consultaPuntos As MySqlDataReader
        Dim consultaNoPuntos As String = ""
        Dim resultado As String = ""
        Dim idPuntos As String = ""
        Dim respuestaArray As New ArrayList

        Try
            respuestaArray.Clear()
            'primero verificamos que la tarjeta de puntos exista
            consultaPuntos = cnx.consulta("SELECT id_tarjetapuntos, id_sucursal FROM tarjetapuntos WHERE numero='" & Escapar(numero) & "' AND status=1;")
            If consultaPuntos.HasRows Then
                While consultaPuntos.Read
                    respuestaArray.Add(consultaPuntos.GetValue(0))
                    respuestaArray.Add(consultaPuntos.GetValue(1))
                End While
            End If
            consultaPuntos.Close()
            cnx.Desconecta()

            ' A new card is inserted only when no active card has this number.
            If respuestaArray.Count <= 0 Then
                'creamos la tarjeta de puntos si no existe
                consultaNoPuntos = " INSERT INTO tarjetapuntos SET NUMERO = '" & Escapar(numero) & "', " & _
                                " ID_CLIENTE = '" & id_cliente & "', " & _
                                " ID_CLIENTESUCURSAL='" & id_clientesucursal & "', " & _
                                " SALDO=0, STATUS=1, " & _
                                " ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                " FECHAALTA = NOW()," & _
                                " fechamovimiento=now()  ;"
                resultado = cnx.manipuladorDatos(consultaNoPuntos, True)
                respuestaArray.Add(resultado)
                respuestaArray.Add(ModuloVariablesGlobales.IDSucursal)

                cnx.Bitacora(respuestaArray(0), "TARJETAPUNTOS", "INSERT")
            End If

            ' This runs for both existing and new cards, so a non-empty result confirms that an
            ' active row with this number is present.
            idPuntos = cnx.DevolverCAMPO(form, "SELECT numero FROM tarjetapuntos WHERE numero='" & Escapar(numero) & "' AND status=1;")

        Catch ex As MySqlException
            cnx.Log(ex.Message, form, "AltaMonedero")
            ShowMessage.ShowMsg("NO SE PUDO DAR DE ALTA CORRECTAMENTE LA TARJETA DE PUNTOS", ShowMsgImage.Critical)
        End Try

        Return idPuntos

    End Function


    ''' <summary>
    ''' Saves the fields as a new customer. It first resolves the phone, then, if conDomicilio is
    ''' True, the postal code and neighbourhood. It then inserts CLIENTE, optionally the card, and
    ''' writes the audit entry. The new id is left in id_cliente and its branch in
    ''' id_clientesucursal. The return value is only the card number, so "" comes back both for a
    ''' save without a card and for an early exit.
    ''' </summary>
    Function AltaCliente(ByVal conDomicilio As Boolean, ByVal formularioRetorna As String) As String
        Dim consulta, setId_colonia, resultado, idcp, id_sucursalcp, localidad_cp As String
        Dim id_sucursalcli, respuestaArray, RespuestaArrayCP As ArrayList
        Dim id_sucursaltelefono, id_telefono As String
        Dim id_tarjetapuntos As String = ""

        Dim id_colonia1 As New ArrayList
        respuestaArray = New ArrayList
        RespuestaArrayCP = New ArrayList

        Try
            respuestaArray.Clear()
            id_colonia1.Clear()
            RespuestaArrayCP.Clear()

            'Obtenemos el id del telefono, si ya esta dado de alta el telefono lo relacionamos sino lo generamos
            id_sucursalcli = AltaTelefono(Trim(telefono), idSucursal, formulario)
            If id_sucursalcli.Count < 2 Then Return id_tarjetapuntos
            id_telefono = id_sucursalcli(0)
            id_sucursaltelefono = id_sucursalcli(1)

            ' Without an address, no postal code or neighbourhood is resolved and no colonia
            ' columns enter the insert.
            If conDomicilio Then
                'Obtenemos el id del cp, si ya esta dada de alta  la relacionamos sino la generamos
                RespuestaArrayCP = AltaCP(Trim(codigopostal), idSucursal, localidad, formulario)
                ' Same guard as for the phone; on failure the customer is not inserted.
                If RespuestaArrayCP.Count < 2 Then Return id_tarjetapuntos
                idcp = RespuestaArrayCP(0)
                id_sucursalcp = RespuestaArrayCP(1)

                If Trim(id_colonia) = "" Then
                    'Obtenemos el id de la colonia, si ya esta dada de alta la relacionamos sino la generamos
                    respuestaArray = AltaColonia(Trim(colonia), idcp, formulario, idSucursal, id_sucursalcp)
                    id_colonia = respuestaArray(0)
                    id_coloniasucursal = respuestaArray(1)

                    ' Both fragments end with a comma so that the FECHAALTA clause can follow
                    ' directly in the INSERT.
                    setId_colonia = "ID_COLONIA = '" & Escapar(id_colonia) & "', ID_COLONIASUCURSAL='" & Escapar(id_coloniasucursal) & "', "
                Else
                    setId_colonia = "ID_COLONIA = '" & Escapar(Trim(id_colonia)) & "', " & _
                                    " ID_COLONIASUCURSAL='" & Escapar(id_coloniasucursal) & "',"
                End If
            Else
                idcp = ""
                id_sucursalcp = ""
                setId_colonia = ""
            End If

            'Damos alta al cliente
            id_cliente = cnx.manipuladorDatos(" INSERT into CLIENTE SET  ID_CLIENTEREMOTO = '0', " & _
                            " NOMBRE = '" & Escapar(Trim(nombre)) & "', " & _
                            " APELLIDO = '" & Escapar(Trim(apellido)) & "', " & _
                            " CALLE = '" & Escapar(funciones.quitarEspaciosDobles(Trim(calle))) & "', " & _
                            " NUMERO =  '" & Escapar(funciones.quitarEspaciosDobles(Trim(numero))) & "', " & _
                            "INTERIOR =  '" & Escapar(funciones.quitarEspaciosDobles(Trim(num_interior))) & "', " & _
                            "ID_TELEFONO = '" & Trim(id_telefono) & "', " & _
                            " ID_TELEFONOSUCURSAL = '" & Trim(id_sucursaltelefono) & "', " & _
                            " EXTENSION = '" & Escapar(Trim(extension)) & "', " & _
                            " DETALLES = '" & Escapar(funciones.quitarEspaciosDobles(Trim(detalles))) & "', " & _
                            " COMENTARIO='" & Escapar(funciones.quitarEspaciosDobles(Trim(comentario))) & "', " & _
                            " EMAIL = '" & Escapar(funciones.quitarEspaciosDobles(Trim(email))) & "', " & setId_colonia & _
                            " FECHAALTA = NOW(), " & _
                            " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "'; ", True)

            ' A new customer always belongs to the current branch; this value and id_cliente form
            ' the key used by ModificarCliente, BajaCliente and BusquedaCliente.
            id_clientesucursal = ModuloVariablesGlobales.IDSucursal

            ' The card is created only when a number was typed, and it is linked to the customer
            ' id just obtained.
            If Trim(tarjetaPuntos) <> "" Then
                'Damos alta a la tarjeta de puntos
                id_tarjetapuntos = AltaMonedero(Trim(tarjetaPuntos), id_cliente, id_clientesucursal, formulario)
            Else
                id_tarjetapuntos = ""
            End If

            ' The customer audit entry is written after the card step, so a card failure, which
            ' AltaMonedero handles itself, does not prevent it.
            cnx.Bitacora(id_cliente, "CLIENTE", "INSERT")

        Catch ex As MySqlException
            cnx.Log(ex.Message, formulario, "Alta()")
            ShowMessage.ShowMsg("NO SE GUARDÓ CORRECTAMENTE EL CLIENTE.", ShowMsgImage.Critical)
            ' Returns whatever card number had been obtained before the error, usually "".
            Return id_tarjetapuntos
        End Try

        Return id_tarjetapuntos
    End Function

    ''' <summary>
    ''' Updates the customer identified by id_cliente and id_clientesucursal from the fields. The
    ''' method returns True whenever no MySqlException escapes, including when either key is blank.
    ''' In that case only the phone lookup or insert has run and no update is made.
    ''' </summary>
    Function ModificarCliente(ByVal conDomicilio As Boolean) As Boolean
        Dim consulta, setId_colonia, resultado, idcp, id_sucursalcp, localidad_cp, id_sucursalcli, id_sucursaltelefono, id_telefono As String
        Dim id_colonia1, id_sucursalcol, resp As New ArrayList

        Try
            id_colonia1.Clear()
            id_sucursalcol.Clear()
            resp.Clear()

            'Obtenemos el id del telefono, si ya esta dado de alta el telefono lo relacionamos sino lo generamos
            id_sucursalcol = AltaTelefono(Trim(telefono), idSucursal, formulario)
            id_telefono = id_sucursalcol(0)
            id_sucursaltelefono = id_sucursalcol(1)

            ' Both parts of the key are needed, because customer ids are only unique together with
            ' the branch.
            If Not Trim(id_cliente) = "" And Not Trim(id_clientesucursal) = "" Then

                If conDomicilio Then
                    'Obtenemos el id del cp, si ya esta dada de alta  la relacionamos sino la generamos
                    resp = AltaCP(Trim(codigopostal), idSucursal, localidad, formulario)
                    idcp = resp(0)
                    id_sucursalcp = resp(1)

                    If Trim(id_colonia) = "" Then
                        'Obtenemos el id de la colonia, si ya esta dada de alta la relacionamos sino la generamos
                        id_colonia1 = AltaColonia(Trim(colonia), idcp, formulario, idSucursal, id_sucursalcp)
                        id_colonia = id_colonia1(0)
                        id_coloniasucursal = id_colonia1(1)
                        setId_colonia = "ID_COLONIA = '" & Escapar(id_colonia) & "', ID_COLONIASUCURSAL='" & Escapar(id_coloniasucursal) & "', "
                    Else
                        setId_colonia = "ID_COLONIA = '" & Escapar(Trim(id_colonia)) & "', " & _
                                        " ID_COLONIASUCURSAL='" & Escapar(id_coloniasucursal) & "',"
                    End If
                Else
                    idcp = ""
                    id_sucursalcp = ""
                    setId_colonia = ""
                End If

                ' Text is written with Escapar only, without the Trim and quitarEspaciosDobles
                ' that AltaCliente applies. ID_SUCURSAL is left unchanged, and
                ' ID_SUCURSALACTUALIZA records the editing branch. When conDomicilio is False,
                ' setId_colonia is empty and the neighbourhood columns keep their stored values.
                cnx.manipuladorDatos(" UPDATE CLIENTE SET " & _
                                    " NOMBRE = '" & Escapar(nombre) & "', " & _
                                    " APELLIDO = '" & Escapar(apellido) & "', " & _
                                    " ID_TELEFONO = '" & id_telefono & "', " & _
                                    " ID_TELEFONOSUCURSAL='" & id_sucursaltelefono & "', " & _
                                    " CALLE = '" & Escapar(calle) & "', " & _
                                    " NUMERO =  '" & Escapar(numero) & "', " & _
                                    "INTERIOR =  '" & Escapar(num_interior) & "', " & _
                                    "DETALLES = '" & Escapar(detalles) & "', " & _
                                    " COMENTARIO='" & Escapar(comentario) & "', " & _
                                    " EMAIL = '" & Escapar(email) & "', " & _
                                    setId_colonia & _
                                    " EXTENSION = '" & Escapar(extension) & "', " & _
                                    " ACTUALIZACION = NOW(), " & _
                                    " ID_SUCURSALACTUALIZA ='" & ModuloVariablesGlobales.IDSucursal & "' " & _
                                    " WHERE  ID_CLIENTE = '" & Escapar(Trim(id_cliente)) & "' " & _
                                    " AND ID_SUCURSAL='" & Escapar(Trim(id_clientesucursal)) & "'  ; ", False)

                ' The audit entry is written as UPDATE under the customer id.
                cnx.Bitacora(id_cliente, "CLIENTE", "UPDATE")

            End If

            Return True

        Catch ex As MySqlException
            cnx.Log(ex.Message, formulario, "Modificar()")
            ShowMessage.ShowMsg("NO SE GUARDO CORRECTAMENTE EL CLIENTE.", ShowMsgImage.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Soft-deletes the customer by setting STATUS to 0. The method returns True when id_cliente is
    ''' blank as well. It returns False only on MySqlException, which is logged but, unlike in the
    ''' save methods, not shown to the user.
    ''' </summary>
    Function BajaCliente() As Boolean
        Try
            If Trim(id_cliente) <> "" Then
                ' The STATUS=1 condition means a second call changes no row, although Bitacora
                ' still records another UPDATE.
                cnx.manipuladorDatos(" UPDATE CLIENTE SET " & _
                                    " STATUS = 0, " & _
                                    " ACTUALIZACION = NOW(), " & _
                                    " ID_SUCURSALACTUALIZA = '" & ModuloVariablesGlobales.IDSucursal & "' " & _
                                    " WHERE ID_CLIENTE='" & Escapar(Trim(id_cliente)) & "'" & _
                                    " AND ID_SUCURSAL='" & Escapar(Trim(id_clientesucursal)) & "'" & _
                                    " AND STATUS=1 " & _
                                     " ; ", False)

                cnx.Bitacora(id_cliente, "CLIENTE", "UPDATE")
            End If

            Return True
        Catch ex As MySqlException
            cnx.Log(ex.Message, formulario, "Baja()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads a customer into the fields. The source depends on which id is set. If id_cliente is
    ''' set and id_clienteremoto is blank, the data comes from cliente, or from the cliente_web
    ''' tables when ID_VentaWeb is not "0". If only id_clienteremoto is set, cliente_app is read. If
    ''' both or neither are set, the fields are just cleared. Every SELECT returns the same sixteen
    ''' columns in the same order, because the copying code reads positions 0 to 15.
    ''' </summary>
    Sub BusquedaCliente(Optional ByVal FolioRemoto As String = "", Optional ByVal ID_VentaWeb As String = "0")
        Dim consulta As MySqlDataReader = Nothing
        Dim calleRemota As String

        Try
            ' The delivery address for FolioRemoto is read from Ventatmp rows of branch 1; it is
            ' used only in the app branch below.
            If FolioRemoto = "" Then
                calleRemota = ""
            Else
                calleRemota = cnx.DevolverCAMPO("ClassCliente", "Select Direccion From Ventatmp where id_remoto = '" & Escapar(FolioRemoto) & "' and id_sucursal = 1")
            End If
            If Trim(id_cliente) <> "" And Trim(id_clienteremoto) = "" Then
                If ID_VentaWeb = "0" Then
                    ' The inner join means a customer without a matching phone row is not found.
                    ' The left join keeps customers without a colonia and gives them a NULL
                    ' colonia name.
                    consulta = cnx.consulta(" select cli.id_cliente,cli.NOMBRE , cli.APELLIDO , cli.CALLE , cli.NUMERO , t.TELEFONO , " & _
                                            " cli.DETALLES ,  " & _
                                            " cli.EMAIL ,  cli.ID_COLONIA ,CO.NOMBRE AS COLONIA, " & _
                                            " cli.INTERIOR, cli.STATUS, cli.extension, " & _
                                            " cli.ID_SUCURSAL, cli.ID_COLONIASUCURSAL," & _
                                            " cli.comentario " & _
                                            " from cliente cli " & _
                                            " inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.ID_TELEFONOSUCURSAL) " & _
                                            " left join colonia co on (cli.ID_COLONIA = CO.ID_COLONIA AND cli.ID_COLONIASUCURSAL = Co.id_sucursal) " & _
                                            " WHERE cli.id_cliente='" & Escapar(Trim(id_cliente)) & "' AND cli.id_sucursal='" & Escapar(Trim(id_clientesucursal)) & "' and cli.status=1 limit 1; ")
                Else
                    ' In web mode id_cliente is treated as a cliente_web id, and both a principal
                    ' phone and a principal address are required. The colonia name falls back to
                    ' d.colfracc when no branch-1 colonia matches. extension and comentario are
                    ' empty, and ID_COLONIASUCURSAL is 0.
                    consulta = cnx.consulta(" select cli.id_cliente_web id_cliente,cli.NOMBRE , cli.APELLIDO , d.CALLE , d.numexterior NUMERO , t.TELEFONO , " &
                                            " CONCAT(d.etiqueta,' - ',d.REFERENCIAS) DETALLES ,  " &
                                            " cli.EMAIL ,  id_sis_colonia ID_COLONIA ,if(co.nombre is null, d.colfracc,co.nombre) AS COLONIA, " &
                                            " d.NUMINTERIOR INTERIOR, cli.STATUS, '' extension, " &
                                            " cli.ID_SUCURSAL, 0 ID_COLONIASUCURSAL," &
                                            " '' comentario " &
                                            " from cliente_web cli " &
                                            " inner join telefono_web t on (t.id_cliente_web=cli.id_cliente_web and telefono_principal = 1) " &
                                            " inner join direccion_web d on (d.id_cliente_web = cli.id_cliente_web and direccion_principal = 1) " &
                                            " left join colonia co on (d.id_sis_colonia = CO.ID_COLONIA AND co.id_sucursal = 1) " &
                                            " WHERE cli.id_cliente_web='" & Escapar(Trim(id_cliente)) & "' AND cli.id_sucursal='" & Escapar(Trim(id_clientesucursal)) & "' and cli.status=1 limit 1; ")
                End If

                ' Read comes before limpiaVariablesCliente: the query already ran with the key
                ' fields, so clearing them does not lose the row, and the fields are refilled from
                ' it. Columns that are DBNull keep their cleared values.
                consulta.Read()
                limpiaVariablesCliente()
                If consulta.HasRows Then
                    If Not consulta.GetValue(0) Is System.DBNull.Value Then id_cliente = consulta.GetValue(0)
                    If Not consulta.GetValue(1) Is System.DBNull.Value Then nombre = consulta.GetValue(1)
                    If Not consulta.GetValue(2) Is System.DBNull.Value Then apellido = consulta.GetValue(2)
                    If Not consulta.GetValue(3) Is System.DBNull.Value Then calle = consulta.GetValue(3)
                    If Not consulta.GetValue(4) Is System.DBNull.Value Then numero = consulta.GetValue(4)
                    If Not consulta.GetValue(5) Is System.DBNull.Value Then telefono = consulta.GetValue(5)
                    If Not consulta.GetValue(6) Is System.DBNull.Value Then detalles = consulta.GetValue(6)
                    If Not consulta.GetValue(7) Is System.DBNull.Value Then email = consulta.GetValue(7)
                    If Not consulta.GetValue(8) Is System.DBNull.Value Then id_colonia = consulta.GetValue(8)
                    If Not consulta.GetValue(9) Is System.DBNull.Value Then colonia = consulta.GetValue(9)
                    If Not consulta.GetValue(10) Is System.DBNull.Value Then num_interior = consulta.GetValue(10)
                    If Not consulta.GetValue(11) Is System.DBNull.Value Then status = consulta.GetValue(11)
                    If Not consulta.GetValue(12) Is System.DBNull.Value Then extension = consulta.GetValue(12)
                    If Not consulta.GetValue(13) Is System.DBNull.Value Then id_clientesucursal = consulta.GetValue(13)
                    If Not consulta.GetValue(14) Is System.DBNull.Value Then id_coloniasucursal = consulta.GetValue(14)
                    If Not consulta.GetValue(15) Is System.DBNull.Value Then comentario = consulta.GetValue(15)

                    ' encontroColonia is set only when a non-blank colonia id was read, which
                    ' decides whether the postal code and price lookups below run.
                    If Not Trim(id_colonia) = "" Then encontroColonia = True
                    encontro = True
                Else
                    limpiaVariablesCliente()
                End If

                consulta.Close()
                cnx.Desconecta()

                ' BuscarCP replaces idSucursal with the postal code's branch, so
                ' HorarioCierreSucursal then reads that branch's closing time and overwrites the
                ' one BuscarCP set. The delivery price is fetched by colonia id alone.
                If encontroColonia And Not Trim(id_colonia) = "" Then
                    'solo si esta dado de alta la colonia buscamos el cp y la localidad
                    BuscarCP()

                    horaCierreSucursal = HorarioCierreSucursal()

                    preciocolonia = cnx.DevolverCAMPO("ClassCliente", "SELECT COSTOENVIO FROM COLONIA WHERE ID_COLONIA = '" & Escapar(id_colonia) & "';")

                ElseIf Not encontroColonia Then
                    idSucursal = ModuloVariablesGlobales.IDSucursal
                    horaCierreSucursal = HorarioCierreSucursal()
                End If
            ElseIf Not Trim(id_clienteremoto) = "" And Trim(id_cliente) = "" Then
                ' Many columns are NULL constants here, so those fields stay cleared. Because
                ' ID_COLONIA is always NULL, encontroColonia stays False, and the step after this
                ' read always falls back to the current branch.
                consulta = cnx.consulta(" select cli.id_clienteremoto,cli.NOMBRE , null as APELLIDO , cli.CALLE , null as NUMERO , t.TELEFONO ," & _
                                            " null as DETALLES ,  " & _
                                            " null as EMAIL ,  null as ID_COLONIA ,null AS COLONIA, " & _
                                            " null as INTERIOR, cli.STATUS, null as extension, " & _
                                            " cli.ID_SUCURSAL, null as ID_COLONIASUCURSAL," & _
                                            " cli.comentario " & _
                                            " from cliente_app cli " & _
                                            " inner join telefono_app t on (t.id_telefonoremoto=cli.id_telefonoremoto AND t.id_sucursal = cli.ID_TELEFONOSUCURSAL) " & _
                                            " WHERE cli.id_clienteremoto='" & Escapar(Trim(id_clienteremoto)) & "' AND cli.id_sucursal='" & Escapar(Trim(id_clientesucursal)) & "' and cli.status=1 limit 1; ")
                consulta.Read() : limpiaVariablesCliente()
                If consulta.HasRows Then

                    If Not consulta.GetValue(0) Is System.DBNull.Value Then id_clienteremoto = consulta.GetValue(0)
                    If Not consulta.GetValue(1) Is System.DBNull.Value Then nombre = consulta.GetValue(1)
                    If Not consulta.GetValue(2) Is System.DBNull.Value Then apellido = consulta.GetValue(2)
                    ' An address found in Ventatmp for the folio takes precedence over the calle
                    ' stored for the app customer.
                    If Not calleRemota = "" Then
                        calle = calleRemota
                    ElseIf Not consulta.GetValue(3) Is System.DBNull.Value Then
                        calle = consulta.GetValue(3)
                    End If
                    If Not consulta.GetValue(4) Is System.DBNull.Value Then numero = consulta.GetValue(4)
                    If Not consulta.GetValue(5) Is System.DBNull.Value Then telefono = consulta.GetValue(5)
                    If Not consulta.GetValue(6) Is System.DBNull.Value Then detalles = consulta.GetValue(6)
                    If Not consulta.GetValue(7) Is System.DBNull.Value Then email = consulta.GetValue(7)
                    If Not consulta.GetValue(8) Is System.DBNull.Value Then id_colonia = consulta.GetValue(8)
                    If Not consulta.GetValue(9) Is System.DBNull.Value Then colonia = consulta.GetValue(9)
                    If Not consulta.GetValue(10) Is System.DBNull.Value Then num_interior = consulta.GetValue(10)
                    If Not consulta.GetValue(11) Is System.DBNull.Value Then status = consulta.GetValue(11)
                    If Not consulta.GetValue(12) Is System.DBNull.Value Then extension = consulta.GetValue(12)
                    If Not consulta.GetValue(13) Is System.DBNull.Value Then id_clientesucursal = consulta.GetValue(13)
                    If Not consulta.GetValue(14) Is System.DBNull.Value Then id_coloniasucursal = consulta.GetValue(14)
                    If Not consulta.GetValue(15) Is System.DBNull.Value Then comentario = consulta.GetValue(15)

                    If Not Trim(id_colonia) = "" Then encontroColonia = True
                    encontro = True
                Else
                    limpiaVariablesCliente()
                End If
                consulta.Close() : cnx.Desconecta()

                If encontroColonia And Not Trim(id_colonia) = "" Then
                    BuscarCP()
                    horaCierreSucursal = HorarioCierreSucursal()
                    preciocolonia = cnx.DevolverCAMPO("ClassCliente", "SELECT COSTOENVIO FROM COLONIA WHERE ID_COLONIA = '" & Escapar(id_colonia) & "';")
                ElseIf Not encontroColonia Then
                    idSucursal = ModuloVariablesGlobales.IDSucursal
                    horaCierreSucursal = HorarioCierreSucursal()
                End If
            Else
                ' Both ids set, or neither: nothing is queried and the fields are reset.
                limpiaVariablesCliente()
            End If
        Catch ex As Exception
            ' Any exception leaves the object as if nothing was found: the open reader is closed,
            ' the connection released and the fields cleared.
            cnx.Log(ex.Message, "ClassCliente", "BusquedaCliente()")
            If consulta IsNot Nothing AndAlso Not consulta.IsClosed Then consulta.Close()
            cnx.Desconecta()
            limpiaVariablesCliente()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the fields that BusquedaCliente fills. codigopostal becomes "0" rather than "", and
    ''' idSucursal returns to the current branch. tarjetaPuntos, formulario and preciocolonia are
    ''' not touched, and neither is the found flag of an earlier search beyond encontro and
    ''' encontroColonia.
    ''' </summary>
    Sub limpiaVariablesCliente()
        id_cliente = ""
        id_clientesucursal = ""
        id_clienteremoto = ""
        nombre = ""
        apellido = ""
        calle = ""
        numero = ""
        telefono = ""
        detalles = ""
        email = ""
        id_colonia = ""
        id_coloniasucursal = ""
        colonia = ""
        codigopostal = "0"
        num_interior = ""
        status = 0
        extension = ""
        localidad = 0
        encontro = False
        encontroColonia = False
        idSucursal = ModuloVariablesGlobales.IDSucursal
        horaCierreSucursal = ""
        comentario = ""
    End Sub

    ''' <summary>
    ''' Fills codigopostal, localidad, idSucursal and horaCierreSucursal from the postal code of the
    ''' loaded colonia. The join uses ID_CP and ID_SUCURSALALTA = ID_CPSUCURSAL, which is the pair
    ''' AltaColonia stores from AltaCP's result. id_colonia must not be Nothing here, and only
    ''' MySqlException is caught.
    ''' </summary>
    Sub BuscarCP()
        Dim conscp As MySqlDataReader

        Try
            If id_colonia.Length > 0 Then
                conscp = cnx.consulta("SELECT CP.CP, CP.ID_CIUDAD, CP.ID_SUCURSAL, CAST(S.HORASALIDA as CHAR(10)) FROM cp " & _
                                      " INNER JOIN COLONIA C ON (CP.ID_CP = C.ID_CP AND CP.ID_SUCURSALALTA = C.ID_CPSUCURSAL) " & _
                                        " LEFT JOIN SUCURSAL S ON (S.ID_SUCURSAL = CP.ID_SUCURSAL)" & _
                                      " WHERE  C.ID_COLONIA ='" & Escapar(id_colonia) & "' AND c.ID_SUCURSAL='" & Escapar(id_coloniasucursal) & "';")
                conscp.Read()
                ' When no row matches, every field keeps its current value, which after
                ' BusquedaCliente means the cleared defaults.
                If conscp.HasRows Then
                    If Not conscp.GetValue(0) Is System.DBNull.Value Then
                        codigopostal = conscp.GetValue(0)
                    Else
                        ' A NULL code becomes "0", the same value limpiaVariablesCliente uses.
                        codigopostal = "0"
                    End If

                    If Not conscp.GetValue(1) Is System.DBNull.Value Then
                        localidad = conscp.GetValue(1)
                    Else
                        ' A missing city defaults to locality 1.
                        localidad = 1
                    End If

                    If Not conscp.GetValue(2) Is System.DBNull.Value Then
                        idSucursal = conscp.GetValue(2)
                    Else
                        ' A postal code without a branch falls back to the current branch.
                        idSucursal = ModuloVariablesGlobales.IDSucursal
                    End If

                    ' A NULL closing time, for example when the left-joined SUCURSAL row is
                    ' absent, leaves the previous value in place.
                    If Not conscp.GetValue(3) Is System.DBNull.Value Then
                        horaCierreSucursal = conscp.GetValue(3)
                    End If
                End If

                conscp.Close() : cnx.Desconecta()
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCliente", "BuscarCP()")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the closing time of the branch in idSucursal, stores it in horaCierreSucursal and
    ''' returns it, so idSucursal must be set first. On any exception the error is logged, and the
    ''' field's previous value is returned unchanged.
    ''' </summary>
    Function HorarioCierreSucursal() As String

        Try
            horaCierreSucursal = cnx.DevolverCAMPO("ClassVenta - HorarioCierreSucursal()", "SELECT CAST(HORASALIDA as CHAR(10)) AS CIERRE FROM sucursal WHERE id_sucursal='" & idSucursal & "' AND status=1 limit 1;")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassCliente", "cmbSucursales_SelectionChangeCommitted()")
        End Try

        Return horaCierreSucursal
    End Function


End Class
