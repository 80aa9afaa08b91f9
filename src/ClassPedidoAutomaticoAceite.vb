' Handles cooking-oil orders for fryers at the current branch (IDSucursal). pedidoCambioAceite
' emails a change request, built by cuerpoCorreoAceite, for each fryer whose days until its next
' order match a configured value. It then sets a configuration flag so that later calls send
' nothing. pedirAceite creates a warehouse order with one oil line. guardarHistorialPedidos
' records an order, and for automatic ones it moves the fryer's dates forward through
' actualizarDiasPedidos. Every query goes through the shared cnx, and failures are logged rather
' than rethrown.
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Public Class ClassPedidoAutomaticoAceite

    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones

    Public Sub pedidoCambioAceite()

        Try
            ' The setting is a comma-separated list of day counts, for example "3,1". A fryer
            ' matches when DATEDIFF to its next order date equals one entry, so a date three days
            ' ahead gives 3 and matches "3".
            Dim arrayFreidoras As String() = Split(cnx.DevolverCAMPO("", "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'DIAS AVISO CAMBIO DE ACEITE';"), ",")
            Dim datatable As DataTable
            Dim reader As MySqlDataReader
            Dim cuerpo As String
            Dim sale As Boolean = True
            Dim strCorreos As String = correos()

            sale = CBool(cnx.DevolverCAMPO("", "SELECT  valor FROM  configuracionesauditoria WHERE configuracion = 'ENVIO CORREO PEDIDO ACEITE'"))

            ' When the flag is true, the whole method does nothing.
            If sale = False Then

                'recorrer datatable.
                datatable = cnx.DataTable("SELECT id_freidora,id_sucursal, DATEDIFF(DATE(fechaProximoPedido), CURRENT_DATE()) FROM freidoras WHERE status = 1 AND id_sucursal = '" & IDSucursal & "';")

                For Each dataRow As Object In datatable.Rows

                    For dias = 0 To arrayFreidoras.Count - 1

                        'si es igual manda corre que se puede hace un pedido para cambio de aceoite. 
                        If dataRow(2) = arrayFreidoras(dias) Then

                           ' Only fryers whose tamano contains GRANDE or PEQUEÑA return a row.
                           ' Other fryers match the day count but get no email.
                           reader = cnx.consulta("SELECT f.numero_latas_pedir AS latas,DATE(f.fechaProximoPedido),s.nombre,f.id_freidora,f.tamano FROM freidoras f " _
                                              & " INNER JOIN sucursal s ON s.id_sucursal = f.id_sucursal" _
                                              & " WHERE (f.tamano LIKE '%GRANDE%' OR f.tamano LIKE '%PEQUEÑA%') AND f.id_sucursal = '" & IDSucursal & "' AND f.status = 1 AND f.id_freidora = '" & dataRow(0) & "'; ")

                            ' Finally closes the reader even when sending throws. The exception
                            ' then reaches the outer Catch, which logs it and skips the flag
                            ' update.
                            Try
                            While reader.Read


                                Dim correo As New ClassCorreo

                                ' Arguments are reordered from the select list: branch name, date,
                                ' fryer id, cans, size.
                                cuerpo = cuerpoCorreoAceite(reader.GetValue(2), reader.GetValue(1), reader.GetValue(3), reader.GetValue(0), reader.GetValue(4))


                                ShowMessage.ShowMsg("ENVIANDO CORREO PORFAVOR ESPERA....", ShowMsgImage.Info)

                                ' One email goes out per returned row, and every email goes to the
                                ' same configured recipients.
                                correo.Envia_Correo(cuerpo, strCorreos, "PRUEBA DE CORREO DE ACEITE")

                            End While

                            Finally
                                reader.Close()
                            End Try
                        End If

                    Next


                Next

                ' Reached only if every fryer was processed without an exception. While the value
                ' stays 1, later calls skip all work.
                cnx.manipuladorDatos("UPDATE configuracionesauditoria SET valor = 1 WHERE configuracion = 'ENVIO CORREO PEDIDO ACEITE'", False)



            End If

        Catch ex As Exception

            cnx.Log(ex.Message, "ClassPedidoAutomaticoAceite", "pedidoCambioAceite")


        End Try

    End Sub


    ''' <summary>
    ''' Returns the configured recipient string. On failure it logs the error and returns the
    ''' Boolean False, which is converted to a String.
    ''' </summary>
    Private Function correos() As String
        Try
            Return cnx.DevolverCAMPO("", "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'CORREO AVISO ACEITE';")

        Catch ex As Exception
            cnx.Log(ex.Message, "correos", "correos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Interpolates the values unescaped into a fixed HTML layout. The fryer cell reads "# id
    ''' size", so freidora "4" and tamano "GRANDE" give "# 4 GRANDE", and the cans cell reads "n
    ''' LATAS".
    ''' </summary>
    Public Function cuerpoCorreoAceite(ByVal sucursal As String, ByVal fechaCambio As String, _
                                    ByVal freidora As String, ByVal numeroLatas As String, ByVal tamano As String) As String

        Dim mensajeCorreo As String = ""

        mensajeCorreo = _
        "<!DOCTYPE html>  " & _
        "<html language='es'>   " & _
        "<head> " & _
        "<meta http-equiv='Content-Type' content='text/html; charset=UTF-8'/>" & _
        "<title>Correo electronico</title><meta name='viewport' content='width=device-width, initial-scale=1.0'/> " & _
        "</head> " & _
        "<body style='margin: 0; padding: 0; color: #153643; font-family: Arial, sans-serif; font-size: 14px;'>   " & _
        "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   " & _
        "<tr>   " & _
        "<td>   " & _
        "<table align='center' border='1' cellpadding='0' cellspacing='0' width='600' style='border-collapse: collapse;'>   " & _
        "<tr>" & _
        "<td align='center' style='padding: 5px;' bgcolor='#2A3F54'>" & _
        "<table border='0' cellpadding='0' cellspacing='0' width='100%'>" & _
        "<tr>" & _
        "<td width='25%' align='center'><img src='http://lannenex.com.mx/supervision/images/logo.png' alt='Restaurante Ejemplo' style='display: block; margin:auto;'/></td>" & _
        "<td width='75%' align='center'><h2 style='color:#fff;  margin-bottom:5px;'>  SOLICITUD PARA CAMBIO DE ACEITE</h2></td>" & _
        "</tr>" & _
        "</table>" & _
        "</td>" & _
        "</tr>" & _
        "<tr>   <td bgcolor='#ffffff' style='padding: 10px 5px 10px 5px;'>   " & _
        "<table border='0' cellpadding='0' cellspacing='0' width='100%'>   " & _
        "<tr><td style='padding: 20px 10px;'><b>SUCURSAL SOLICITANTE:</b></td><td><b>FECHA DE CAMBIO:</b></td></tr><tr><td style='padding: 0px 10px;'>" & sucursal & "</td><td>" & fechaCambio & "</td></tr>" & _
        "<tr><td style='padding: 20px 10px;'><b>FREIDORA:</b></td><td style='padding: 20px 10px;'><b># DE LATAS PEDIDAS:</b></td></tr><tr><td style='padding: 0px 10px;'> # " & freidora & " " & tamano & "</td><td style='padding: 0px 10px;'>" & numeroLatas & "  LATAS</td> </tr><tr> </tr> " & _
        "<tr><td align='right' style='padding: 5px;'></td></tr></table>   </td>   </tr>   " & _
        "<tr>" & _
        "<td bgcolor='#2A3F54' style='padding: 10px; color:#fff;'>" & _
        "<table border='0' cellpadding='0' cellspacing='0' width='100%'>" & _
        "<tr>" & _
        "<td width='75%' align='right' style='color:#fff;'>   &reg; <a style='color:#fff; text-decoration:none;' href='www.lannenex.com.mx'>Restaurante Ejemplo</a><br/>   Dise&ntilde;ado por el Departamento de Sistemas   </td> </tr></table></td></tr></table>   </td>   </tr>   </table>   </body>   </html> "


        Return mensajeCorreo
    End Function


    ''' <summary>
    ''' Creates an extra warehouse order (extra = 1) with one detail line for article 987 and
    ''' returns its id. Returns 0 when AltaPedido gives no id or anything throws. A failure after
    ''' AltaPedido cancels the order header.
    ''' </summary>
    Public Function pedirAceite(ByVal Cantidad As Integer) As Integer
        ' Declared outside Try so that the Catch can see whether a header was already created. It
        ' stays 0 if AltaPedido is never reached.
        Dim Idpedido As Integer
        Try

            'GENERAR NUEVO PEDIDO PARA ALMACEN
            Dim InventarioPedido As New ClassInventario
            Dim reader As MySqlDataReader
            Dim extra As Integer = 1

            With InventarioPedido
                .FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(DateTime.Now)
                .iID_SUCURSALPEDIDO = 16 'ID ALMACEN TODAS LAS SUCURSALES

                fechaHora = funciones.ConvertirFechaHoraaMysql(DateTime.Now)
                ' The returned id must be positive before any detail line is added.
                Idpedido = .AltaPedido(1, extra, 0)

                If Idpedido > 0 Then


                    ' The left joins keep the article when it has no range. In that case UNIDAD is
                    ' " " plus the base unit and RANGO is 1. With a range unit "CAJA", rango 20
                    ' and unit "LT", UNIDAD is "CAJA 20  LT". Only the first row is read.
                    reader = cnx.consulta("  SELECT " _
                                & " CONCAT(IF(ur.unidad IS NULL,'',CONCAT(ur.unidad, ' ')), " _
                                & " IF(rango IS NULL,'',CONCAT(rango, ' ')), ' ' , U.unidad) AS UNIDAD," _
                                & " IF(rango IS NULL, 1, rango) AS RANGO, A.COSTO  FROM  articulo a   " _
                                & " INNER JOIN linea l ON (l.ID_LINEA = a.ID_linea)   INNER JOIN area are ON (are.id_area = l.id_area) " _
                                & " INNER JOIN unidad u ON (a.ID_UNIDAD = u.ID_UNIDAD)  " _
                                & " LEFT JOIN articulorango ar ON (ar.ID_ARTICULO = a.ID_ARTICULO) " _
                                & " LEFT JOIN unidad ur ON (ur.ID_UNIDAD = AR.id_unidad)  " _
                                & " WHERE A.ID_ARTICULO = '" & 987 & "' ORDER BY a.ID_LINEA ; ")

                    Try
                    ' The result of Read is not checked. If no row comes back, GetValue throws,
                    ' and the outer Catch cancels the order.
                    reader.Read()
                    .iID_PEDIDOSUCURSAL = Idpedido
                    .iID_ARTICULO = 987
                    .dCANTIDAD = Cantidad
                    .sUnidad = reader.GetValue(0)
                    .dCANTIDADSUGERIDA = 0
                    ' Total equals cans times range, so 3 cans with rango 20 give 60, and with no
                    ' range they give 3.
                    .dCANTIDADTOTAL = Cantidad * reader.GetValue(1)
                    .dRango = reader.GetValue(1)
                    .AltaPedidoDetalle(1) ' SE PONE A 1 PARA NO REALIZAR EL PROCESO DE ACTUALIZACION DE COSTOS PROMEDIO
                    Finally
                        ' Finally closes the reader, then any exception passes to the outer Catch.
                        reader.Close()
                    End Try

                End If
            End With


            Return Idpedido

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPedidoAutomaticoAceite", "pedirAceite")
            If Idpedido > 0 Then
                ' Cancellation uses a fresh ClassInventario instance, so the partly filled object
                ' is not reused.
                Call New ClassInventario().CancelarPedido(Idpedido)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' tipoPedido is a string compared against integers. "1" records a manual order together with
    ''' the user ids, and "2" records an automatic one. Any other value leaves tipopedido empty and
    ''' adds no user fields.
    ''' </summary>
    Public Sub guardarHistorialPedidos(ByVal idFreidora As String, ByVal tipoPedido As String, ByVal cantidad As String)

        Dim manipulador As String, strDatos As String, consulta As String

        Try

            strDatos = ""
            manipulador = ""

            Select Case tipoPedido
                Case 1
                    manipulador = "PEDIDO MANUAL"
                    strDatos = " ,id_usuario = '" & IDUsuario & "' ,id_usuariosucursal = '" & IDUsuarioSuc & "'"

                Case 2
                    manipulador = "PEDIDO AUTOMATICO"

            End Select

            consulta = " INSERT INTO historialpedidosaceite SET id_sucursal = '" & IDSucursal & "' ,id_freidora = '" & MySqlHelper.EscapeString(If(idFreidora, "")) & "' ,tipopedido = '" & manipulador & "' ,cantidad = '" & MySqlHelper.EscapeString(If(cantidad, "")) & "' ,fechaalta = NOW()" & strDatos

            cnx.manipuladorDatos(consulta, False)

            ' Only automatic orders move the fryer's dates forward.
            If tipoPedido = 2 Then
                actualizarDiasPedidos(idFreidora)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassPedidoAutomaticoAceite", "guardarHistorialPedidos")


        End Try

    End Sub

    ''' <summary>
    ''' Reads the fryer's diasparapedido first, then runs two updates in a fixed order. The first
    ''' copies the current next date into fechaultimopedido, and the second adds the days to the
    ''' next date. With a next date of the 10th and 7 days, last becomes the 10th and next the 17th.
    ''' In the reverse order, the already advanced date would be copied.
    ''' </summary>
    Public Sub actualizarDiasPedidos(ByVal idFreidora As String)

        ' Escaped once here and reused in all three queries.
        idFreidora = MySqlHelper.EscapeString(If(idFreidora, ""))

        Dim dias As String = cnx.DevolverCAMPO("", "SELECT diasparapedido FROM freidoras WHERE id_freidora = '" & idFreidora & "' AND id_sucursal = '" & IDSucursal & "' AND status = 1;")

        cnx.manipuladorDatos("UPDATE freidoras SET fechaultimopedido = fechaproximopedido,id_sucursalactualiza = '" & IDSucursal & "' WHERE id_freidora = '" & idFreidora & "' AND id_sucursal = '" & IDSucursal & "'", False)

        cnx.manipuladorDatos("UPDATE freidoras SET fechaproximopedido = ADDDATE(fechaproximopedido,'" & dias & "'), id_sucursalactualiza = '" & IDSucursal & "' WHERE id_freidora = '" & idFreidora & "' AND id_sucursal = '" & IDSucursal & "'", False)

    End Sub


End Class
