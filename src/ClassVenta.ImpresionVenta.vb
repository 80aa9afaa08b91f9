Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification
Imports System.Runtime.InteropServices


Partial Public Class ClassVenta

#Region "Impresion ventas"

    Sub ImprimirTicketVenta(ID_venta As Integer, Optional reimpresion As Boolean = False, Optional pagado As String = "")

        Dim PText As New ParameterField
        Dim SucursalTexto As New ParameterDiscreteValue
        Dim AvisoTexto As New ParameterDiscreteValue
        Dim todoPagadoBool As Boolean = False
        Dim sucursalTP, rfcsuc, mensajeT, razonsoc, plataforma, rutaIMG, PRODUCTOQR, TIPOPIN As String
        Dim PCid_ImX As String

        sucursalTP = ""
        rfcsuc = ""
        mensajeT = ""
        plataforma = ""
        razonsoc = ""
        rutaIMG = ""
        TIPOPIN = ""
        PRODUCTOQR = ""
        PCid_ImX = ""

        ' Returns "DOMICILIO" when the sale's platform has that name, and otherwise "PLATAFORMA "
        ' plus the platform name. The branches below treat an empty result as a counter sale and
        ' print plain "MOSTRADOR".
        plataforma = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT IF(P.NOMBRE = 'DOMICILIO',P.NOMBRE, CONCAT('PLATAFORMA',' ',P.NOMBRE)) PLATAFORMA FROM VENTA V INNER JOIN PLATAFORMA P ON P.ID_PLATAFORMA = V.ID_PLATAFORMA WHERE V.ID_VENTA = " & ID_venta & ";")
        ' Path of the QR image. The thermal branch checks it with File.Exists before passing it to
        ' the report.
        rutaIMG = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'RUTA IMAGEN QR EN TICKET';")

        '--- parte del pinpad ---
        TIPOPIN = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "SELECT ID_TIPOPAGOVENTA FROM VENTADETALLEPAGO WHERE ID_VENTA = " & ID_venta & ";")

        ' The three queries above run outside this Try, so an exception from them reaches the
        ' caller instead of cnx.Log.
        Try

        ' ToUpper makes the match case-insensitive, so "termica" also selects the thermal layout.
        ' Any value other than TERMICA or EPSON uses infoVenta.
        Select Case tipoImpresora.ToUpper
            Case "TERMICA"
                infoVentaT.Refresh()
                infoVentaBanorteT.Refresh()
                If reimpresion Then
                    sucursalTP = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg " &
                                                   "from venta v inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                   "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                    ' Trim makes a whitespace-only result count as empty. For example, a reprint
                    ' of a sale that was not fully paid gets "REIMPRESION DE TICKET".
                    If Trim(sucursalTP).Length > 0 Then
                        SucursalTexto.Value = sucursalTP
                    Else
                        SucursalTexto.Value = "REIMPRESION DE TICKET"
                    End If
                Else
                    If todopagado = 1 Then
                        SucursalTexto.Value = "TODO PAGADO EN " & SucursalTodoPagado
                        todoPagadoBool = False
                    Else
                        SucursalTexto.Value = ""
                    End If
                End If

                ' RFC and business name come from two separate queries on the branch's active
                ' sucursalfactura row. They fill parameters 3 and 2.
                rfcsuc = cnx.DevolverCAMPO("ClassVenta", "SELECT rfc FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1")
                razonsoc = cnx.DevolverCAMPO("ClassVenta", "SELECT razonsocial FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1")
                ' Only a message that is active and also actively assigned to this branch is
                ' printed. It becomes parameter 1 and the only parameter of the second copy.
                mensajeT = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "select m.mensaje from mensajeticket m inner join mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1;")
                AvisoTexto.Value = mensajeT
                ' Both thermal documents get the same platform label. For example, plataforma
                ' "PLATAFORMA X" prints as "MOSTRADOR PLATAFORMA X".
                If plataforma = "" Then
                    CType(infoVentaT.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR"
                    CType(infoVentaT_2.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR"
                Else
                    CType(infoVentaT.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR " & plataforma
                    CType(infoVentaT_2.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR " & plataforma
                End If
                ' llenarDataSetTicket is called once per document, so the sale dataset is built
                ' twice, once for infoVentaT and once for infoVentaT_2.
                infoVentaT.SetDataSource(llenarDataSetTicket(ID_venta))
                infoVentaT_2.SetDataSource(llenarDataSetTicket(ID_venta))

                'aqui se agrego dos recibos 
                If TIPOPIN = "2" And Not PCid_ImX = "" Then
                    ' The card voucher report gets its data only when the payment type read from
                    ' VENTADETALLEPAGO is "2" and PCid_ImX is not empty. The same condition guards
                    ' each voucher print below.
                    infoVentaBanorteT.SetDataSource(llenarDataSetTicketPinPad(ID_venta))
                End If

                ' The viewer form gets this report as its source, although printing below goes
                ' straight to the printer with PrintToPrinter.
                FormReporte.CrystalReportViewer1.ReportSource = infoVentaT
                ' Parameters are set by index, so the order 0 header, 1 message, 2 business name,
                ' 3 RFC, 4 pagado, 5 image must match the parameter order defined in the report.
                infoVentaT.SetParameterValue(0, SucursalTexto)
                infoVentaT.SetParameterValue(1, AvisoTexto)
                infoVentaT.SetParameterValue(2, razonsoc)
                infoVentaT.SetParameterValue(3, rfcsuc)
                infoVentaT.SetParameterValue(4, pagado)

                ' When the configured file exists, its path is passed. Otherwise the literal "x"
                ' fills parameter 5, so the parameter always has a value.
                If System.IO.File.Exists(rutaIMG) = True Then
                    infoVentaT.SetParameterValue(5, rutaIMG)
                Else
                    If System.IO.File.Exists(rutaIMG) Then
                        infoVentaT.SetParameterValue(5, rutaIMG)
                    Else
                        infoVentaT.SetParameterValue(5, "x")
                    End If
                End If
                ' The second copy defines fewer parameters. Its index 0 takes the ticket message,
                ' not the header.
                infoVentaT_2.SetParameterValue(0, AvisoTexto)

                If todoPagadoBool = True Then
                    infoVentaT.PrintToPrinter(1, False, 0, 0)

                    If TIPOPIN = "2" And Not PCid_ImX = "" Then
                        infoVentaBanorteT.PrintToPrinter(1, False, 0, 0)
                    End If
                Else
                    If PagoTarjeta = True Then

                        infoVentaT.PrintToPrinter(1, False, 0, 0)
                        infoVentaT.PrintToPrinter(1, False, 0, 0)

                        If TIPOPIN = "2" And Not PCid_ImX = "" Then
                            infoVentaBanorteT.PrintToPrinter(1, False, 0, 0)
                            infoVentaBanorteT.PrintToPrinter(1, False, 0, 0)
                        End If
                        ' Clears the card flag after use, so the next sale does not print two
                        ' copies unless the flag is set again.
                        PagoTarjeta = False
                    Else
                        infoVentaT.PrintToPrinter(1, False, 0, 0)
                        infoVentaT_2.PrintToPrinter(1, False, 0, 0)

                        If TIPOPIN = "2" And Not PCid_ImX = "" Then
                            infoVentaBanorteT.PrintToPrinter(1, False, 0, 0)
                        End If
                    End If
                End If

                ' Empties the shared Parametros collection after each print.
                Parametros.Clear()

                infoVentaT.Refresh()
                ' The report and ticket objects are disposed here, yet the next call starts by
                ' calling Refresh on the same fields, so callers depend on those objects accepting
                ' reuse.
                infoVentaT.Dispose()
                ticket.Dispose()
                infoVentaT.Close()

            ' The EPSON layout uses the single document infoVentaO. It prints one copy, with no
            ' second copy, voucher or image parameter (index 5).
            Case "EPSON"
                infoVentaO.Refresh()
                If reimpresion Then
                    sucursalTP = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg " &
                                                   "from venta v inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                   "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                    If Trim(sucursalTP).Length > 0 Then
                        SucursalTexto.Value = sucursalTP
                    Else
                        SucursalTexto.Value = "REIMPRESION DE TICKET"
                    End If
                Else
                    If todopagado = 1 Then
                        SucursalTexto.Value = "TODO PAGADO EN " & SucursalTodoPagado
                        todoPagadoBool = True
                    Else
                        SucursalTexto.Value = ""
                    End If
                End If

                rfcsuc = cnx.DevolverCAMPO("ClassVenta", "SELECT rfc FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1 ")
                razonsoc = cnx.DevolverCAMPO("ClassVenta", "SELECT razonsocial FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1")
                mensajeT = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "select m.mensaje from mensajeticket m inner join mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1;")
                AvisoTexto.Value = mensajeT
                If plataforma = "" Then
                    CType(infoVentaO.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR"
                Else
                    CType(infoVentaO.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR " & plataforma
                End If
                infoVentaO.SetDataSource(llenarDataSetTicket(ID_venta))
                FormReporte.CrystalReportViewer1.ReportSource = infoVentaO
                infoVentaO.SetParameterValue(0, SucursalTexto)
                infoVentaO.SetParameterValue(1, AvisoTexto)
                infoVentaO.SetParameterValue(2, razonsoc)
                infoVentaO.SetParameterValue(3, rfcsuc)
                infoVentaO.SetParameterValue(4, pagado)
                infoVentaO.PrintToPrinter(1, False, 0, 0)
                Parametros.Clear()

                infoVentaO.Refresh()
                infoVentaO.Dispose()
                ticket.Dispose()
                infoVentaO.Close()
            ' The default layout follows the same steps as EPSON with infoVenta, except that the
            ' fiscal data is read before the header text.
            Case Else
                infoVenta.Refresh()
                rfcsuc = cnx.DevolverCAMPO("ClassVenta", "SELECT rfc FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1 ")
                razonsoc = cnx.DevolverCAMPO("ClassVenta", "SELECT razonsocial FROM sucursalfactura WHERE id_sucursal = " & IDSucursal & " AND status = 1")
                If reimpresion Then
                    sucursalTP = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg " &
                                                   "from venta v inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                   "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                    If Trim(sucursalTP).Length > 0 Then
                        SucursalTexto.Value = sucursalTP
                    Else
                        SucursalTexto.Value = "REIMPRESION DE TICKET"
                    End If
                Else
                    If todopagado = 1 Then
                        SucursalTexto.Value = "TODO PAGADO EN " & SucursalTodoPagado
                        todoPagadoBool = True
                    Else
                        SucursalTexto.Value = ""
                    End If
                End If

                mensajeT = cnx.DevolverCAMPO("ClassVenta-ImprimirTicketVenta", "select m.mensaje from mensajeticket m inner join mensajeticketsucursal ms on (m.id_mensajeticket = ms.id_mensajeticket) where ms.id_sucursal='" & IDSucursal & "' and m.status=1 and ms.status=1;")
                AvisoTexto.Value = mensajeT
                If plataforma = "" Then
                    CType(infoVenta.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR"
                Else
                    CType(infoVenta.ReportDefinition.ReportObjects("txtPlataforma"), TextObject).Text = "MOSTRADOR " & plataforma
                End If
                infoVenta.SetDataSource(llenarDataSetTicket(ID_venta))
                FormReporte.CrystalReportViewer1.ReportSource = infoVenta
                infoVenta.SetParameterValue(0, SucursalTexto)
                infoVenta.SetParameterValue(1, AvisoTexto)
                infoVenta.SetParameterValue(2, razonsoc)
                infoVenta.SetParameterValue(3, rfcsuc)
                infoVenta.SetParameterValue(4, pagado)
                infoVenta.PrintToPrinter(1, False, 0, 0)
                Parametros.Clear()

                infoVenta.Refresh()
                infoVenta.Dispose()
                ticket.Dispose()
                infoVenta.Close()
        End Select
        Catch ex As Exception
            ' Only the exception message is logged. The method then returns normally, so the
            ' caller cannot tell that the ticket was not printed.
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketVenta")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Prints a cancellation receipt for a sale through infoCancelacion. cliente, tipoventa, fecha
    ''' and sucursal go into the report as given, so the caller must format them. actualizacion,
    ''' when not empty, replaces the cancellation timestamp.
    ''' </summary>
    Public Sub ImprimirTicketCancelado(ID_venta As Integer, cliente As String, tipoventa As String, fecha As String, sucursal As String, Optional actualizacion As String = "", Optional reimpresion As Boolean = False)

        Dim PText As New ParameterField
        Dim SucursalTexto As New ParameterDiscreteValue
        Dim AvisoTexto As New ParameterDiscreteValue
        Dim todoPagadoBool As Boolean = False
        Dim Dt As New DataTable
        Dim sucursalTP As String = ""

        Try

            Select Case tipoImpresora.ToUpper
                Case "TERMICA"
                    infoVentaT.Refresh()

                    ' The header text is worked out the same way as for sale tickets, but it is
                    ' not passed to infoCancelacion, so it does not change the printed receipt.
                    If reimpresion Then
                        sucursalTP = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg " &
                                                       "from venta v inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                       "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(sucursalTP).Length > 0 Then
                            SucursalTexto.Value = sucursalTP
                        Else
                            SucursalTexto.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            SucursalTexto.Value = "TODO PAGADO EN " & SucursalTodoPagado
                            todoPagadoBool = False
                        Else
                            SucursalTexto.Value = ""
                        End If
                    End If
                    ' Parameters are set by name, so their order here does not matter. Each name
                    ' must exist in the cancellation report.
                    infoCancelacion.SetParameterValue("nombreSucursal", sucursal)
                    infoCancelacion.SetParameterValue("Folio_venta", ID_venta)
                    ' IIf evaluates both branches. An empty actualizacion prints Date.Now
                    ' formatted by the current culture, and any other value prints as given.
                    infoCancelacion.SetParameterValue("fecha_cancelacion", IIf(actualizacion = "", Date.Now.ToString, actualizacion))
                    infoCancelacion.SetParameterValue("cliente", cliente)
                    infoCancelacion.SetParameterValue("tipoventa", tipoventa)
                    infoCancelacion.SetParameterValue("fecha", fecha)

                    ' One copy is printed, then the shared parameters are cleared and the report
                    ' and ticket are disposed, as on the sale path.
                    infoCancelacion.PrintToPrinter(1, False, 0, 0)
                    Parametros.Clear()

                    infoCancelacion.Refresh()
                    infoCancelacion.Dispose()
                    ticket.Dispose()
                    infoCancelacion.Close()
                ' Every non-thermal setting, EPSON included, lands here. infoVentaO is refreshed,
                ' but the receipt still comes from infoCancelacion with the same parameters as the
                ' thermal branch.
                Case Else
                    infoVentaO.Refresh()
                    If reimpresion Then
                        sucursalTP = cnx.DevolverCAMPO("ClassVenta", "select concat('TODO PAGADO EN SUC ',s.nombre) as msg " &
                                                       "from venta v inner join sucursal s on (s.id_sucursal=v.id_suctodopagado) " &
                                                       "where v.id_venta='" & ID_venta & "' and v.id_sucursal='" & IDSucursal & "' and v.todopagado=1 limit 1")
                        If Trim(sucursalTP).Length > 0 Then
                            SucursalTexto.Value = sucursalTP
                        Else
                            SucursalTexto.Value = "REIMPRESION DE TICKET"
                        End If
                    Else
                        If todopagado = 1 Then
                            SucursalTexto.Value = "TODO PAGADO EN " & SucursalTodoPagado
                            todoPagadoBool = True
                        Else
                            SucursalTexto.Value = ""
                        End If
                    End If
                    infoCancelacion.SetParameterValue("nombreSucursal", sucursal)
                    infoCancelacion.SetParameterValue("Folio_venta", ID_venta)
                    infoCancelacion.SetParameterValue("fecha_cancelacion", IIf(actualizacion = "", Date.Now.ToString, actualizacion))
                    infoCancelacion.SetParameterValue("cliente", cliente)
                    infoCancelacion.SetParameterValue("tipoventa", tipoventa)
                    infoCancelacion.SetParameterValue("fecha", fecha)

                    infoCancelacion.PrintToPrinter(1, False, 0, 0)
                    Parametros.Clear()

                    infoCancelacion.Refresh()
                    infoCancelacion.Dispose()
                    ticket.Dispose()
                    infoCancelacion.Close()
            End Select
        Catch ex As Exception
            ' Failures are logged under the sale-ticket method name "ImprimirTicketVenta", so log
            ' entries for cancellation receipts appear under that name.
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketVenta")
        End Try
    End Sub
End Class
