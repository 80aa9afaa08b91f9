Imports System.Threading
Imports System.Drawing
Imports MySql.Data.MySqlClient
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports Gma.QrCodeNet.Encoding
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CrystalDecisions.Shared
Imports System.IO


Partial Public Class ClassVenta

    Public Sub ImprimirTicketVentaTelefono(ByVal ID_venta As Integer, Optional ByVal reimpresion As Boolean = False, Optional ByVal pagado As String = "")
        Dim colorColonia As String = ""
        Dim Param As New ParameterField()
        Dim param1 As New ParameterDiscreteValue()
        Dim param2 As New ParameterDiscreteValue()
        Dim todopagados As Boolean = False
        Dim msgTodoPagado As String = "", plataforma As String = ""
        Dim RFC As String = "", razonsocial As String = ""
        Dim QR As String = ""

        Try
            ' RFC and business name come from the branch's active billing row. They go to
            ' parameters 2 and 3 in the TERMICA and default layouts. The EPSON layout does not
            ' receive them.
            RFC = cnx.DevolverCAMPO("ClassVenta", "SELECT rfc FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1 ")
            razonsocial = cnx.DevolverCAMPO("ClassVenta", "SELECT razonsocial FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1")
            ' The colonia colour is reached through sale, then client, then colonia. The LEFT JOIN
            ' to color means a colonia with no colour yields no name, and the ticket header then
            ' falls back to its plain text.
            colorColonia = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVentaTelefono", "select cl.nombre from venta v inner join cliente c on c.id_cliente=v.id_cliente and c.id_sucursal=v.id_clientesucursal  inner join colonia co on co.id_colonia=c.id_colonia and co.id_sucursal=c.id_coloniasucursal left join color cl on cl.id_color =co.id_color where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' limit 1;")
            ' The channel label is "DOMICILIO" as is; any other platform name gets a prefix, e.g.
            ' a platform named APP becomes "PLATAFORMA APP". It is written into each report's
            ' txtPlataforma text object.
            plataforma = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVentaTelefono", "SELECT IF(P.NOMBRE = 'DOMICILIO',P.NOMBRE, CONCAT('PLATAFORMA',' ',P.NOMBRE)) PLATAFORMA FROM VENTA V INNER JOIN PLATAFORMA P ON P.ID_PLATAFORMA = V.ID_PLATAFORMA WHERE V.ID_VENTA = " & ID_venta & " AND V.ID_SUCURSAL = '" & IDSucursal & "';")
            ' This is a file path to an image read from configuration. It reaches the report only
            ' if the file exists on this machine (see the QR check below).
            QR = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'RUTA IMAGEN QR EN TICKET';")
            ' ToUpper makes the match case-insensitive. Any other value, including an empty one,
            ' falls to Case Else.
            Select Case tipoImpresora.ToUpper
                Case "TERMICA"
                    infoTelefonoT.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = False
                        Else
                            param1.Value = ""
                        End If
                    End If

                    ' The colonia colour is merged into the header. For example, colour "ROJO"
                    ' with an empty header gives "ROJO"; with "REIMPRESION DE TICKET" it gives
                    ' "ROJO REIMPRESION DE TICKET". With no colour the header stays unchanged.
                    If (Trim(param1.Value).Length = 0) And (Trim(colorColonia).Length > 0) Then
                        param1.Value = colorColonia
                    ElseIf Trim(colorColonia).Length > 0 Then
                        param1.Value = colorColonia + " " & param1.Value
                    End If

                    ' The footer message is the branch's active ticket message, leaving out
                    ' message id 2. A courtesy code below replaces this message entirely.
                    param2.Value = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVentaTelefono", "select m.mensaje from mensajeticket m inner join " &
                                                                                        "mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where " &
                                                                                        "ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1 and m.id_mensajeticket <> 2;")

                    If CodigoCortesia <> "" Then
                        param2.Value = "Felicidades a ganado una cortesia por ser cliente frecuente. Proporcione el siguiente codigo en COCINA LA ESTRELLA " + CodigoCortesia + " "
                    End If

                    ' VB string equality treats Nothing as equal to "", so this normalises a
                    ' Nothing code to an empty string. The default layout later passes
                    ' CodigoCortesia directly as parameter 4.
                    If CodigoCortesia = Nothing Then
                        CodigoCortesia = ""
                    End If

                    ' The lookup by name requires a "txtPlataforma" object in both report
                    ' definitions. If it is missing, the cast fails and the Catch logs the error,
                    ' and nothing is printed.
                    CType(infoTelefonoT.ReportDefinition.ReportObjects.Item("txtPlataforma"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = plataforma
                    CType(infoVentaT_2.ReportDefinition.ReportObjects.Item("txtPlataforma"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = plataforma
                    ' Each report gets its own dataset from a separate llenarDataSetTicket call
                    ' for the same sale.
                    infoTelefonoT.SetDataSource(llenarDataSetTicket(ID_venta))
                    infoVentaT_2.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoTelefonoT

                    ' Parameters are set by position, so these indexes must follow the parameter
                    ' order defined in the report file. Reordering the report's parameters would
                    ' put values such as RFC and razonsocial into the wrong fields.
                    infoTelefonoT.SetParameterValue(0, param1)
                    infoTelefonoT.SetParameterValue(1, param2)
                    infoTelefonoT.SetParameterValue(2, razonsocial)
                    infoTelefonoT.SetParameterValue(3, RFC)
                    infoTelefonoT.SetParameterValue(4, pagado)

                    ' When the configured image path does not exist, the placeholder "x" is passed
                    ' so that parameter 5 still receives a value.
                    If File.Exists(QR) Then
                        infoTelefonoT.SetParameterValue(5, QR)
                    Else
                        If File.Exists(QR) Then
                            infoTelefonoT.SetParameterValue(5, QR)
                        Else
                            infoTelefonoT.SetParameterValue(5, "x")
                        End If
                    End If


                    ' The second thermal report receives only the footer message, at its parameter
                    ' 0.
                    infoVentaT_2.SetParameterValue(0, param2)

                    If todopagados Then
                        infoTelefonoT.PrintToPrinter(1, False, 0, 0)
                    Else
                        ' Card payments print two copies of the phone ticket and skip the second
                        ' sale report. PagoTarjeta is then reset so the next sale starts without
                        ' the card flag. Without a card payment, two phone-ticket copies are
                        ' printed followed by one infoVentaT_2.
                        If PagoTarjeta = True Then
                            infoTelefonoT.PrintToPrinter(1, False, 0, 0)
                            Thread.Sleep(500)
                            infoTelefonoT.PrintToPrinter(1, False, 0, 0)
                            PagoTarjeta = False
                        Else
                            infoTelefonoT.PrintToPrinter(1, False, 0, 0)
                            Thread.Sleep(500)
                            infoTelefonoT.PrintToPrinter(1, False, 0, 0)
                            infoVentaT_2.PrintToPrinter(1, False, 0, 0)

                        End If
                    End If

                    ' This cleanup sits inside the Try, so an exception earlier in the branch
                    ' skips it and goes straight to logging. Parametros and ticket are class-level
                    ' objects shared with other printing code.
                    Parametros.Clear()
                    infoTelefonoT.Refresh()
                    infoTelefonoT.Dispose()
                    ticket.Dispose()
                    infoTelefonoT.Close()
                    infoVentaT_2.Close()
                ' The EPSON layout has four parameters: header, footer, an empty string at index
                ' 2, and pagado at index 3. It always prints two copies.
                Case "EPSON"
                    infoTelefonoO.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = True
                        Else
                            param1.Value = ""
                        End If
                    End If

                    If (Trim(param1.Value).Length = 0) And (Trim(colorColonia).Length > 0) Then
                        param1.Value = colorColonia
                    ElseIf Trim(colorColonia).Length > 0 Then
                        param1.Value = colorColonia + " " & param1.Value
                    End If

                    param2.Value = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVentaTelefono", "select m.mensaje from mensajeticket m inner join " &
                                                                                        "mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where " &
                                                                                        "ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1 and m.id_mensajeticket <> 2;")

                    If CodigoCortesia <> "" Then
                        param2.Value = "Felicidades a ganado una cortesia por ser cliente frecuente. Proporcione el siguiente codigo en COCINA LA ESTRELLA " + CodigoCortesia + " "
                    End If

                    If CodigoCortesia = Nothing Then
                        CodigoCortesia = ""
                    End If

                    CType(infoTelefonoO.ReportDefinition.ReportObjects.Item("txtPlataforma"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = plataforma
                    infoTelefonoO.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoTelefonoO

                    infoTelefonoO.SetParameterValue(0, param1)
                    infoTelefonoO.SetParameterValue(1, param2)
                    ' Index 2 is set to an empty string here, where the thermal layout passes the
                    ' business name at that position.
                    infoTelefonoO.SetParameterValue(2, "")
                    infoTelefonoO.SetParameterValue(3, pagado)

                    infoTelefonoO.PrintToPrinter(1, False, 0, 0)
                    Thread.Sleep(500)
                    infoTelefonoO.PrintToPrinter(1, False, 0, 0)

                    Parametros.Clear()
                    infoTelefonoO.Refresh()
                    infoTelefonoO.Dispose()
                    ticket.Dispose()
                    infoTelefonoO.Close()

                ' The default layout takes the courtesy code as its own parameter 4 in addition to
                ' the footer text. Because of that, the Nothing-to-"" normalisation must run
                ' before these calls.
                Case Else
                    infoTelefono.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = True
                        Else
                            param1.Value = ""
                        End If
                    End If

                    If (Trim(param1.Value).Length = 0) And (Trim(colorColonia).Length > 0) Then
                        param1.Value = colorColonia
                    ElseIf Trim(colorColonia).Length > 0 Then
                        param1.Value = colorColonia + " " & param1.Value
                    End If

                    param2.Value = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVentaTelefono", "select m.mensaje from mensajeticket m inner join " &
                                                                                        "mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where " &
                                                                                        "ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1 and m.id_mensajeticket <> 2;")

                    If CodigoCortesia <> "" Then
                        param2.Value = "Felicidades a ganado una cortesia por ser cliente frecuente. Proporcione el siguiente codigo en COCINA LA ESTRELLA " + CodigoCortesia + " "
                    End If

                    If CodigoCortesia = Nothing Then
                        CodigoCortesia = ""
                    End If

                    CType(infoTelefono.ReportDefinition.ReportObjects.Item("txtPlataforma"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = plataforma
                    infoTelefono.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoTelefono

                    infoTelefono.SetParameterValue(0, param1)
                    infoTelefono.SetParameterValue(1, param2)
                    infoTelefono.SetParameterValue(2, razonsocial)
                    infoTelefono.SetParameterValue(3, RFC)
                    ' CodigoCortesia has been normalised above, so the report receives an empty
                    ' string rather than Nothing when no code exists.
                    infoTelefono.SetParameterValue(4, CodigoCortesia)
                    infoTelefono.SetParameterValue(5, pagado)

                    infoTelefono.PrintToPrinter(1, False, 0, 0)
                    Thread.Sleep(500)
                    infoTelefono.PrintToPrinter(1, False, 0, 0)

                    Parametros.Clear()
                    infoTelefono.Refresh()
                    infoTelefono.Dispose()
                    ticket.Dispose()
                    infoTelefono.Close()

            End Select




        Catch ex As Exception
            ' The source label is "FormVenta" even though the code is in ClassVenta. Only the
            ' message is logged, and the exception is swallowed.
            cnx.Log(ex.Message, "FormVenta", "ImprimirTicketVentaTelefono")
        End Try

    End Sub

    Public Sub ImprimirTicketConsumo(ByVal ID_venta As Integer, Optional ByVal reimpresion As Boolean = False)
        Dim param As New ParameterField()
        Dim param1 As New ParameterDiscreteValue()
        Dim todopagados As Boolean = False
        Dim msgTodoPagado As String = ""

        Try
            Select Case tipoImpresora.ToUpper
                Case "TERMICA"
                    infoConsumoT.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = False
                        Else
                            param1.Value = ""
                        End If
                    End If
                    ' The data source is set before the parameter so the report is bound to this
                    ' sale's rows when the header value is applied.
                    infoConsumoT.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoConsumoT

                    infoConsumoT.SetParameterValue(0, param1)

                    If todopagados Then
                        infoConsumoT.PrintToPrinter(1, False, 0, 0)
                    Else
                        infoConsumoT.PrintToPrinter(1, False, 0, 0)
                        infoConsumoT.PrintToPrinter(1, False, 0, 0)
                    End If

                    Parametros.Clear()
                    infoConsumoT.Refresh()
                    infoConsumoT.Dispose()
                    ticket.Dispose()
                    infoConsumoT.Close()
                Case "EPSON"
                    infoConsumoO.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = True
                        Else
                            param1.Value = ""
                        End If
                    End If
                    infoConsumoO.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoConsumoO

                    infoConsumoO.SetParameterValue(0, param1)
                    ' A single copy is printed for EPSON printers, with no pause needed.
                    infoConsumoO.PrintToPrinter(1, False, 0, 0)

                    Parametros.Clear()
                    infoConsumoO.Refresh()
                    infoConsumoO.Dispose()
                    ticket.Dispose()
                    infoConsumoO.Close()
                Case Else
                    infoConsumo.Refresh()
                    If reimpresion Then
                        msgTodoPagado = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg from venta v " &
                                                                      "inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                                      "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(msgTodoPagado).Length > 0 Then
                            param1.Value = msgTodoPagado
                        Else
                            param1.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            param1.Value = "TODO PAGADO EN " + SucursalTodoPagado
                            todopagados = True
                        Else
                            param1.Value = ""
                        End If
                    End If

                    infoConsumo.SetDataSource(llenarDataSetTicket(ID_venta))

                    FormReporte.CrystalReportViewer1.ReportSource = infoConsumo

                    infoConsumo.SetParameterValue(0, param1)

                    ' The report is printed before Parametros is cleared and the report, ticket
                    ' and document are released.
                    infoConsumo.PrintToPrinter(1, False, 0, 0)
                    Parametros.Clear()
                    infoConsumo.Refresh()
                    infoConsumo.Dispose()
                    ticket.Dispose()
                    infoConsumo.Close()

            End Select
        Catch ex As Exception
            ' Errors are logged under "FormVenta" with this method's name and are not rethrown. A
            ' failure before the cleanup lines leaves the report objects open.
            cnx.Log(ex.Message, "FormVenta", "ImprimirTicketConsumo")
        End Try
    End Sub

End Class
