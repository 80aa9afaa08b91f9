' Runs one card transaction on a pin pad through the PP* routines and returns the response as a
' one-row table. fnTransaccion delegates to fnTran. fnTran reloads credentials, pin pad address,
' terminal and affiliation from the database and builds a control number and batch group from the
' database clock. It then applies the session settings, sets the fields for the chosen operation,
' sends it and reads each response field into a StringBuilder buffer. Those buffers fill the
' shared dtRespuesta table, a masked summary is logged, and a nonempty response code first raises
' a modal notice.
Imports System.Runtime.InteropServices
Imports System.Text

Public Class ClassPinPadBanorte

    Public Enum OpcionesModo
        [PRD]
        [AUT]
        [DEC]
        [RND]
    End Enum

    ''' <summary>
    ''' Operation names that fnTran matches against its opcion string through ToString, so a caller
    ''' passes the member name as text; VENTA_QPS and VENTA_PAGOS_DIFERIDOS are sent to the pin pad
    ''' as VENTA.
    ''' </summary>
    Public Enum OpcionesBanorte
        [VENTA]
        [VENTA_CON_VALIDACION]
        [CANCELAR]
        [CANCELACION]
        [CASHBACK]
        [VENTA_QPS]
        [PREAUTORIZACION]
        [REAUTORIZACION]
        [POSTAUTORIZACION]
        [VENTA_PAGOS_DIFERIDOS]
        [VENTA_FORZADA]
        [DEVOLUCION]
        [REVERSA]
        [DEVOLUCION_TARDIA]
        [VERIFICACION]
        [CIERRE_DE_AFILIACION]
        [CIERRE_LOTE]
        [SUSPENSION]
        [REACTIVACION]
        [OBTENER_LLAVE]
    End Enum

    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Per-instance state used only by fnTran; the settings are reloaded from the database on every
    ''' call, so changes to CONFIGURACIONESAUDITORIA take effect on the next transaction without
    ''' recreating the object.
    ''' </summary>
    Dim usuario As String = ""
    Dim password As String = ""
    Dim numerocontrol As String = ""
    Dim ipPinPad As String = ""
    Dim puertoPinPad As String = ""
    Dim afiliacionPinPad As String = ""
    Dim terminalID As String = ""
    Dim grupo As String = ""
    ''' <summary>
    ''' Result table reused across calls and returned by reference, so a caller holding an earlier
    ''' result will see it cleared and refilled by the next transaction on the same instance.
    ''' </summary>
    Dim dtRespuesta As New DataSetTicketVenta.dtRespuestaPinpadDataTable

    ''' <summary>
    ''' Every response getter writes into a caller-supplied StringBuilder, so each buffer is
    ''' preallocated here; any buffer not reached because the send or a read fails stays empty, and
    ''' the row is still built from empty strings.
    ''' </summary>
    Private Function fnTran(ByVal modo As String, ByVal opcion As String, ByVal importe As Decimal, Optional ByVal referencia As String = "", Optional ByVal importe_cashback As Decimal = 0, Optional ByVal plan As String = "", Optional ByVal numeropagos As Integer = 0, Optional ByVal diferido As String = "", Optional ByVal auto_code As String = "") As DataSetTicketVenta.dtRespuestaPinpadDataTable
        Dim msj As New StringBuilder(100)
        Dim msj_error As New StringBuilder(100)
        Dim texto As New StringBuilder(200)
        Dim afiliacion As New StringBuilder(100)
        Dim numero_control As New StringBuilder(100)
        Dim tipo_tarjeta As New StringBuilder(100)
        Dim marca_tarjeta As New StringBuilder(100)
        Dim banco_emisor As New StringBuilder(100)
        Dim resultado_aprobacion As New StringBuilder(100)
        Dim codigo_aprobacion As New StringBuilder(100)
        Dim fecha_solicitud As New StringBuilder(100)
        Dim fecha_respuesta_cte As New StringBuilder(100)
        Dim fecha_respuesta_banco As New StringBuilder(100)
        Dim bin As New StringBuilder(100)
        Dim PAN As New StringBuilder(100)
        Dim fecha_expiracion As New StringBuilder(100)
        Dim entry_mode As New StringBuilder(100)
        Dim comm As New StringBuilder(100)
        Dim referenciaBanorte As New StringBuilder(100)

        Try
            ' Cleared first so the returned table holds only this transaction's row.
            dtRespuesta.Rows.Clear()

            usuario = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'USUARIO PINPAD';")
            password = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'PASSWORD PINPAD';")

            ipPinPad = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'IP PINPAD';")
            puertoPinPad = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'PUERTO PINPAD';")
            terminalID = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'TERMINAL ID PINPAD';")
            afiliacionPinPad = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'AFILIACION PINPAD';")
            ' Batch group is the database server's current date as two-digit year, month and day,
            ' each zero-padded, giving six digits; PREAUTORIZACION and CIERRE_LOTE send it.
            grupo = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT CONCAT(RIGHT(YEAR(NOW()),2),LPAD(MONTH(NOW()),2,'0'),LPAD(DAY(NOW()),2,'0'));")
            ' Control number is the first active branch id padded to two digits, then year, month,
            ' day, hour, minute and second at two digits each and microseconds at six, twenty
            ' characters in all, before a dash and the affiliation are appended. MySQL LPAD also
            ' cuts longer values, so a branch id above 99 keeps only its first two characters.
            numerocontrol = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT CONCAT(LPAD((SELECT ID_SUCURSAL FROM SUCURSAL WHERE STATUS = 1 AND ACTIVA = 1 LIMIT 1),2,'0'),RIGHT(YEAR(NOW()),2),LPAD(MONTH(NOW()),2,'0'),LPAD(DAY(NOW()),2,'0'),LPAD(HOUR(NOW()),2,'0'),LPAD(MINUTE(NOW()),2,'0'),LPAD(SECOND(NOW()),2,'0'),LPAD(MICROSECOND(NOW()),6,'0'));")
            numerocontrol = numerocontrol & "-" & afiliacionPinPad

            ' Session settings come before the command-specific fields and are applied for every
            ' operation, including those whose case below sets nothing else.
            PPSetUser(usuario)
            PPSetPassword(password)
            PPSetControlNumber(numerocontrol)
            PPSetMode(modo)
            PPSetIPAddressPort(ipPinPad, puertoPinPad)

            ' Each case sets only the fields its command needs; an opcion matching no case, or one
            ' whose case is empty, reaches PPSendTxn with only the session settings above.
            Select Case opcion
                Case OpcionesBanorte.VENTA.ToString
                    PPSetCommand(opcion)
                    PPSetTransactionAmount(importe)
                Case OpcionesBanorte.VENTA_CON_VALIDACION.ToString
                    PPSetCommand(opcion)
                    PPSetTransactionAmount(importe)
                Case OpcionesBanorte.CANCELAR.ToString
                    PPSetCommand(opcion)
                Case OpcionesBanorte.CANCELACION.ToString
                    PPSetCommand(opcion)
                    PPSetPaywReference(referencia)
                Case OpcionesBanorte.CASHBACK.ToString
                    PPSetTransactionAmount(importe)
                    PPSetCashBackAmount(importe_cashback)
                    PPSetCommand(opcion)
                ' Quick-payment sales use the plain VENTA command with the amount; nothing else
                ' distinguishes them here.
                Case OpcionesBanorte.VENTA_QPS.ToString
                    PPSetTransactionAmount(importe)
                    PPSetCommand(OpcionesBanorte.VENTA.ToString)
                Case OpcionesBanorte.PREAUTORIZACION.ToString
                    PPSetTransactionAmount(importe)
                    PPSetCommand(opcion)
                    ' Group is skipped when the date query returned an empty string.
                    If grupo <> "" Then
                        PPSetGroup(grupo)
                    End If
                Case OpcionesBanorte.REAUTORIZACION.ToString
                    PPSetTransactionAmount(importe)
                    PPSetCommand(opcion)
                    PPSetPaywReference(referencia)
                Case OpcionesBanorte.POSTAUTORIZACION.ToString
                    PPSetTransactionAmount(importe)
                    PPSetPaywReference(referencia)
                    PPSetCommand(opcion)
                ' Deferred-payment sales also go out as VENTA, carrying plan type, number of
                ' payments and deferment alongside the amount.
                Case OpcionesBanorte.VENTA_PAGOS_DIFERIDOS.ToString
                    PPSetTransactionAmount(importe)
                    PPSetPlanType(plan)
                    PPSetPaymentNumber(numeropagos)
                    PPSetDeferment(diferido)
                    PPSetCommand(OpcionesBanorte.VENTA.ToString)

                Case OpcionesBanorte.VENTA_FORZADA.ToString
                    PPSetTransactionAmount(importe)
                    PPSetAuthCode(auto_code)
                    PPSetCommand(opcion)
                Case OpcionesBanorte.DEVOLUCION.ToString
                    PPSetTransactionAmount(importe)
                    PPSetPaywReference(referencia)
                    PPSetCommand(opcion)
                Case OpcionesBanorte.REVERSA.ToString
                    PPSetPaywReference(referencia)
                    PPSetCommand(opcion)
                Case OpcionesBanorte.DEVOLUCION_TARDIA.ToString


                Case OpcionesBanorte.VERIFICACION.ToString
                    ' Reference is optional for verification and left unset when empty.
                    If referencia <> "" Then
                        PPSetPaywReference(referencia)
                    End If
                    PPSetCommand(opcion)

                Case OpcionesBanorte.CIERRE_DE_AFILIACION.ToString

                Case OpcionesBanorte.CIERRE_LOTE.ToString
                    PPSetCommand(opcion)
                    PPSetGroup(grupo)

                Case OpcionesBanorte.SUSPENSION.ToString

                Case OpcionesBanorte.REACTIVACION.ToString

                Case OpcionesBanorte.OBTENER_LLAVE.ToString
                    PPSetCommand(opcion)
            End Select

            ' A send failure is logged but not rethrown, so the response is still read and a row
            ' is still returned with whatever the getters yield.
            Try
                PPSendTxn(90)
            Catch ex As Exception
                cnx.Log(ex.ToString, "ClassPinPadBanorte", "fnTransaccion - PPSendTxn")
            End Try

            Try
                ' Each getter copies one response field into its buffer; an exception in one stops
                ' the rest, so earlier values are kept and later buffers stay empty.
                PPVBGetText(texto)
                PPVBGetPaywResult(msj)
                PPVBGetPaywCode(msj_error)

                PPVBGetText(texto)
                PPVBGetAffiliation(afiliacion)
                PPVBGetControlNumber(numero_control)
                PPVBGetCardType(tipo_tarjeta)
                PPVBGetCardBrand(marca_tarjeta)
                PPVBGetIssuingBank(banco_emisor)
                PPVBGetAuthResult(resultado_aprobacion)
                PPVBGetAuthCode(codigo_aprobacion)
                PPVBGetAuthReqDate(fecha_solicitud)
                PPVBGetCustRespDate(fecha_respuesta_cte)
                PPVBGetAuthRespDate(fecha_respuesta_banco)
                PPVBGetBin(bin)
                PPVBGetPan(PAN)
                PPVBGetCardExpireDate(fecha_expiracion)
                PPVBGetEntryMode(entry_mode)
                PPVBGetCommConf(comm)
                PPVBGetPaywReference(referenciaBanorte)
            Catch ex As Exception
                cnx.Log(ex.ToString, "ClassPinPadBanorte", "fnTransaccion - PPVBGetText")
            End Try

            ' Values are added positionally, so their order must match the column order of
            ' dtRespuestaPinpadDataTable.
            dtRespuesta.Rows.Add(msj.ToString,
                                 msj_error.ToString,
                                 texto.ToString,
                                 afiliacion.ToString,
                                 numero_control.ToString,
                                 tipo_tarjeta.ToString,
                                 marca_tarjeta.ToString,
                                 banco_emisor.ToString,
                                 resultado_aprobacion.ToString,
                                 codigo_aprobacion.ToString,
                                 fecha_solicitud.ToString,
                                 fecha_respuesta_cte.ToString,
                                 fecha_respuesta_banco.ToString,
                                 bin.ToString,
                                 PAN.ToString,
                                 fecha_expiracion.ToString,
                                 entry_mode.ToString,
                                 comm.ToString,
                                 referenciaBanorte.ToString)

            ' The log text masks card data: a sixteen-character PAN such as 1234567890123456 is
            ' logged as twelve asterisks followed by 3456, and the expiry date becomes all
            ' asterisks.
            Dim respuesta As String = "Resultado Payw: " & msj.ToString & vbNewLine &
                "Payw Code: " & msj_error.ToString & vbNewLine &
                "Texto: " & texto.ToString & vbNewLine &
                "Afiliacion: " & afiliacion.ToString & vbNewLine &
                "Numero Control: " & numero_control.ToString & vbNewLine &
                "Tipo Tarjeta: " & tipo_tarjeta.ToString & vbNewLine &
                "Marca Tarjeta: " & marca_tarjeta.ToString & vbNewLine &
                "Banco Emisor: " & banco_emisor.ToString & vbNewLine &
                "Resultado Aut: " & resultado_aprobacion.ToString & vbNewLine &
                "Codigo Aut: " & codigo_aprobacion.ToString & vbNewLine &
                "Fecha Solicitud Aut: " & fecha_solicitud.ToString & vbNewLine &
                "Fecha Respuesta Cte: " & fecha_respuesta_cte.ToString & vbNewLine &
                "Fecha Respuesta Aut: " & fecha_respuesta_banco.ToString & vbNewLine &
                "BIN: " & bin.ToString & vbNewLine &
                "PAN: " & enmascararDato(PAN.ToString, 4) & vbNewLine &
                "Fecha Exp: " & enmascararDato(fecha_expiracion.ToString, 0) & vbNewLine &
                "Entry Mode: " & entry_mode.ToString & vbNewLine &
                "Comm: " & comm.ToString & vbNewLine &
                "Referencia: " & referenciaBanorte.ToString

            ' A nonempty payw code is shown in a modal dialog that blocks until closed, so logging
            ' and the return wait for the operator.
            If msj_error.ToString <> "" Then
                Dim codigoError As Integer
                Dim validaErrorBanorte As Boolean = False
                If Integer.TryParse(msj_error.ToString, codigoError) Then
                    ' Codes are stored negated in PINPADLISTAERRORES: a returned code of 5 matches
                    ' a stored CODIGO of -5. A code that is not an integer skips the lookup and is
                    ' reported as unknown.
                    validaErrorBanorte = cnx.devolverRegistro("ClassPinPadBanorte", "SELECT ID_PINPADLISTAERRORES FROM PINPADLISTAERRORES WHERE (CODIGO)*-1 = " & codigoError.ToString & ";")
                End If
                ' Known codes show only the pin pad text; unknown ones prefix the raw code to it.
                If validaErrorBanorte = True Then
                    Dim avisoPinPad As New FormAvisoPinPad
                    avisoPinPad.lblRespuesta.Text = texto.ToString
                    avisoPinPad.ShowDialog()
                    avisoPinPad.Dispose()
                Else
                    Dim avisoPinPad As New FormAvisoPinPad
                    avisoPinPad.lblRespuesta.Text = "CODIGO DESCONOCIDO: " & msj_error.ToString & vbNewLine & texto.ToString
                    avisoPinPad.ShowDialog()
                    avisoPinPad.Dispose()
                End If
            End If

            cnx.Log(respuesta, "ClassPinPadBanorte", "fnTransaccion")

            Return dtRespuesta
        Catch ex As Exception
            cnx.Log(ex.ToString, "ClassPinPadBanorte", "fnTransaccion")
            dtRespuesta.Rows.Clear()
            Return dtRespuesta
        End Try
    End Function

    ''' <summary>
    ''' Replaces all but the last visibles characters with asterisks, so "ABCDEFGH" with 4 gives
    ''' "****EFGH"; a visibles of 0, or a value no longer than visibles, masks the whole string, and
    ''' null or empty returns an empty string.
    ''' </summary>
    Private Shared Function enmascararDato(ByVal valor As String, ByVal visibles As Integer) As String
        If String.IsNullOrEmpty(valor) Then Return ""
        If valor.Length <= visibles Then Return New String("*"c, valor.Length)
        Return New String("*"c, valor.Length - visibles) & valor.Substring(valor.Length - visibles)
    End Function

    ''' <summary>
    ''' Public entry point; fnTran already catches its own exceptions, so this outer handler, which
    ''' logs under the name fnCobrarTarjeta, only returns the cleared shared table if something
    ''' escapes it.
    ''' </summary>
    Public Function fnTransaccion(ByVal modo As String, ByVal opcion As String, ByVal importe As Decimal, Optional ByVal referencia As String = "", Optional ByVal importe_cashback As Decimal = 0, Optional ByVal plan As String = "", Optional ByVal numeropagos As Integer = 0, Optional ByVal diferido As String = "", Optional ByVal auto_code As String = "") As DataSetTicketVenta.dtRespuestaPinpadDataTable
        Try
            Return fnTran(modo, opcion, importe, referencia, importe_cashback, plan, numeropagos, diferido, auto_code)
        Catch ex As Exception
            cnx.Log(ex.ToString, "ClassPinPadBanorte", "fnCobrarTarjeta")
            dtRespuesta.Rows.Clear()
            Return dtRespuesta
        End Try
    End Function

End Class
