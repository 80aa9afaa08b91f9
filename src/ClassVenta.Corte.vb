' Prints the end-of-day cut sheet and payment tickets, records which courtesy, card or
' neighborhood a sale belongs to, cancels a day's cut or today's error sales, and builds the
' transfer summary shown before a cut. It also checks whether measurements and physical inventory
' capture happen within their time windows. Every query is built by string concatenation: values
' passed in by callers go through LiteralVenta before being placed between single quotes, while
' the branch id IDSucursal is concatenated as it is. The printing methods choose a Crystal report
' by tipoImpresora, fill its parameters by position, print one copy and point FormReporte's viewer
' at it. Errors are logged through cnx.Log and not rethrown, so callers only see False, an empty
' string or nothing.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
Partial Public Class ClassVenta

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can sit inside a single-quoted SQL
    ''' literal, for example a quote in the text no longer ends the literal. Nothing becomes an
    ''' empty string, so the surrounding concatenation produces '' instead of throwing.
    ''' </summary>
    Private Shared Function LiteralVenta(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function
    ''' <summary>
    ''' Reads today's active cut for this branch into DataSet1, then feeds the report four totals
    ''' taken from class fields rather than from the query. totalMostrador, totalTelefono,
    ''' totalConsumos, totalTodosPagados and DifTelefono must already be set before this is called.
    ''' Otherwise the report prints whatever values those fields still hold.
    ''' </summary>
    Public Sub ImpresionHojaDeCorte()
        Dim dvTotalMostrador As New ParameterDiscreteValue
        Dim dvTotalTelefono As New ParameterDiscreteValue
        Dim dvEfectivoCorte As New ParameterDiscreteValue
        Dim dvEsperadoEfectivo As New ParameterDiscreteValue
        Dim funcionariosCorte As String = ""
        Dim documento As CrystalReportCorte = Nothing
        Dim imprimirCorteTicketera As CrystalReportCorteTermica = Nothing

        Try
            documento = New CrystalReportCorte
            imprimirCorteTicketera = New CrystalReportCorteTermica
            Dim dsDatos As New DataSet1

            ' Each user join matches on both user id and branch id, so a cut whose cashier, phone
            ' user or supervisor has no matching usuario row is left out of the "corte" table. The
            ' date test uses the database server's current date, not the workstation's.
            cnx.DataAdapter("select c.id_corte,c.totalmostrador,c.totaltelefono, " &
                                  " c.gasto, uc.nombre as usuariocaja,ut.nombre as usuariotelefono,us.nombre as supervisor, " &
                                  " date_format(c.fechaalta,'%d-%m-%Y %H:%i:%s') as fechahora,s.nombre as sucursal " &
                                  " from corte c " &
                                  " inner join usuario uc on (uc.id_usuario=c.id_usuariocaja and uc.id_sucursal=c.id_usuariocajasuc) " &
                                  " inner join usuario ut on (ut.id_usuario=c.id_usuariotel and ut.id_sucursal=c.id_usuariotelsuc) " &
                                  " inner join usuario us on (us.id_usuario=c.id_supervisor and us.id_sucursal=c.id_supervisorsuc) " &
                                  " inner join sucursal s on (s.id_sucursal=c.id_sucursal) " &
                                  " where c.status=1 and date(c.fechaalta)=curdate() and c.id_sucursal='" & IDSucursal & "';").Fill(dsDatos, "corte")

            ' Detail rows are joined on the cut id plus the branch, since a cut id alone does not
            ' identify a cut across branches. Only the parent cut's status is filtered, so every
            ' detail row of an active cut is loaded.
            cnx.DataAdapter("select cd.id_cortedetalle,cd.id_corte,cd.observacion as detalle,cd.gasto " &
                            " from corte c " &
                            " inner join cortedetalle cd on (cd.id_corte=c.id_corte and cd.id_cortesuc=c.id_sucursal) " &
                            " where c.status=1 and date(c.fechaalta)=curdate() and c.id_sucursal='" & IDSucursal & "';").Fill(dsDatos, "cortedetalle")

            ' The comparison ignores case because of ToUpper. Any value other than TERMICA,
            ' including an empty one, prints on the regular report. A Nothing value makes ToUpper
            ' throw, which is caught and logged, and nothing is printed.
            If ModuloVariablesGlobales.tipoImpresora.ToUpper = "TERMICA" Then
                dvTotalMostrador.Value = totalMostrador
                dvTotalTelefono.Value = totalTelefono

                ' The cash figure is recomputed here and written back to the field, so other code
                ' reading totalEfectivoCorte afterwards sees this sum. For example, consumptions
                ' of 1200 plus paid amounts of 300 print as 1500 in parameter 2.
                totalEfectivoCorte = totalConsumos + totalTodosPagados

                dvEfectivoCorte.Value = totalEfectivoCorte
                dvEsperadoEfectivo.Value = DifTelefono

                imprimirCorteTicketera.Refresh()
                imprimirCorteTicketera.SetDataSource(dsDatos)
                FormReporte.CrystalReportViewer1.ReportSource = imprimirCorteTicketera

                ' Parameters are assigned by index, so indexes 0 to 3 must stay in the same order
                ' as the parameters in the report definition. If a parameter is reordered in the
                ' report, these values land in the wrong fields.
                imprimirCorteTicketera.SetParameterValue(0, dvTotalMostrador)
                imprimirCorteTicketera.SetParameterValue(1, dvTotalTelefono)
                imprimirCorteTicketera.SetParameterValue(2, dvEfectivoCorte)
                imprimirCorteTicketera.SetParameterValue(3, dvEsperadoEfectivo)
                ' Prints one copy, uncollated, with start and end page 0, which tells Crystal to
                ' print every page.
                imprimirCorteTicketera.PrintToPrinter(1, False, 0, 0)

                imprimirCorteTicketera.Close()
            Else
                ' Same sequence as the thermal branch, but it fills and prints the regular report
                ' instead.
                dvTotalMostrador.Value = totalMostrador
                dvTotalTelefono.Value = totalTelefono

                totalEfectivoCorte = totalConsumos + totalTodosPagados

                dvEfectivoCorte.Value = totalEfectivoCorte
                dvEsperadoEfectivo.Value = DifTelefono

                documento.Refresh()
                documento.SetDataSource(dsDatos)
                FormReporte.CrystalReportViewer1.ReportSource = documento

                documento.SetParameterValue(0, dvTotalMostrador)
                documento.SetParameterValue(1, dvTotalTelefono)
                documento.SetParameterValue(2, dvEfectivoCorte)
                documento.SetParameterValue(3, dvEsperadoEfectivo)
                documento.PrintToPrinter(1, False, 0, 0)

                documento.Close()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "classVenta", "ImpresionTicketCorte()")
        Finally
            ' Both reports are created before the branch is chosen, so the one that was not used
            ' is also closed here. This runs whether printing succeeded or threw.
            If documento IsNot Nothing Then documento.Close()
            If imprimirCorteTicketera IsNot Nothing Then imprimirCorteTicketera.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one relation row for a sale. Each courtesy or card id is added to the SET list only
    ''' when it is non-blank after trimming, and an omitted column keeps its table default. Trim
    ''' treats Nothing as an empty string, so Nothing counts as blank.
    ''' </summary>
    Public Sub RelacionVentaCortesia(ByVal idVenta As String, ByVal idVentasuc As String, ByVal idCortesia As String,
                                     ByVal idCortesiaSuc As String, ByVal idTarjeta As String, ByVal idTarjetaSuc As String,
                                      ByVal usuario As String, ByVal usuariosuc As String)
        Try
            Dim v_cortesia, v_cortesiaSuc, v_tarjeta, v_tarjetaSuc As String

            ' Each optional fragment ends with ", " so the fragments can be chained in any
            ' combination between id_ventasucursal and id_usuario. For example, with only
            ' idTarjeta "7" the SQL reads "id_ventasucursal='x', id_tarjeta='7', id_usuario=...".
            If Trim(idCortesia).Length > 0 Then
                v_cortesia = " id_cortesia='" & LiteralVenta(Trim(idCortesia)) & "', "
            Else
                v_cortesia = ""
            End If

            If Trim(idCortesiaSuc).Length > 0 Then
                v_cortesiaSuc = " id_cortesiasucursal='" & LiteralVenta(Trim(idCortesiaSuc)) & "', "
            Else
                v_cortesiaSuc = ""
            End If

            If Trim(idTarjeta).Length > 0 Then
                v_tarjeta = " id_tarjeta='" & LiteralVenta(Trim(idTarjeta)) & "', "
            Else
                v_tarjeta = ""
            End If

            If Trim(idTarjetaSuc).Length > 0 Then
                v_tarjetaSuc = " id_tarjetasucursal='" & LiteralVenta(Trim(idTarjetaSuc)) & "', "
            Else
                v_tarjetaSuc = ""
            End If

            ' Sale ids are trimmed before escaping, but the user and user-branch values are
            ' escaped without trimming. The branch comes from IDSucursal, not from a parameter.
            cnx.manipuladorDatos("insert into relacionventacortesia set ID_SUCURSAL='" & IDSucursal &
                               "',  id_venta='" & LiteralVenta(Trim(idVenta)) & "', id_ventasucursal='" & LiteralVenta(Trim(idVentasuc)) & "'," &
                               v_cortesia & v_cortesiaSuc & v_tarjeta & v_tarjetaSuc &
                               " id_usuario='" & LiteralVenta(usuario) & "', id_usuariosucursal='" & LiteralVenta(usuariosuc) & "', " &
                               "fechaalta=now(),status=1;", False)
        Catch ex As Exception
            cnx.Log(ex.Message, "classVenta", "RelacionVentaCortesia()")

        End Try
    End Sub
    ''' <summary>
    ''' Records the neighborhood of a sale. It returns False only when the insert raises an
    ''' exception, which is logged, and True otherwise. The ids are escaped but not trimmed.
    ''' </summary>
    Public Function ventaColonia(ByVal idVenta As String, ByVal suc As String, ByVal idCol As String, ByVal idColSuc As String) As Boolean
        Try
            cnx.manipuladorDatos("insert into relacionventacolonia set id_sucursal='" & IDSucursal & "', id_venta='" & LiteralVenta(idVenta) & "', id_ventasucursal='" & LiteralVenta(suc) & "', " &
                               "id_colonia='" & LiteralVenta(idCol) & "', id_coloniasucursal='" & LiteralVenta(idColSuc) & "', status=1, fechaalta=now();", False)
        Catch ex As Exception
            cnx.Log(ex.Message, "classVenta", "VentaColonia()")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reopens a day that was already cut. First the day's active caja rows are marked as not cut,
    ''' then the cut and its detail rows are deactivated, then that day's active faltante rows are
    ''' deactivated. Only after all of that does it take a backup and show the confirmation. A blank
    ''' date does nothing and shows no message. If any step throws, the later steps and the message
    ''' are skipped.
    ''' </summary>
    Public Sub cancelarCorte(ByVal fecha As String)
        Try
            If Trim(fecha).Length > 0 Then
                ' fecha is compared as text against date(fechaalta), so it must be in the form
                ' MySQL uses for dates.
                Dim fechaLiteral As String = LiteralVenta(fecha)
                cnx.manipuladorDatos("update caja set corte=0, actualizacion=now() where id_sucursal='" & IDSucursal &
                                      "' and date(fechaalta)='" & fechaLiteral & "' and corte=1 and status=1;", False)
                ' The left join keeps cuts that have no detail rows, so those cuts still get
                ' status 0. This update does not filter on the cut's status.
                cnx.manipuladorDatos("update corte c left join cortedetalle cd on (c.id_corte=cd.id_corte and c.id_sucursal=cd.id_cortesuc) " &
                                     "set c.status=0, cd.status=0, c.actualizacion=now(),cd.actualizacion=now(), c.id_sucursalactualiza='" & IDSucursal & "' , cd.id_sucursalactualiza='" & IDSucursal & "' " &
                                     "where date(c.fechaalta)='" & fechaLiteral & "' and c.id_sucursal='" & IDSucursal & "';", False)

                cnx.manipuladorDatos("update faltante set status=0, actualizacion=now(), ID_SUCURSALACTUALIZA='" & IDSucursal & "' where date(fechaalta)='" & fechaLiteral & "' and id_sucursal='" & IDSucursal & "' and status=1; ", False)
                ' The backup and the success message run only when all three updates returned
                ' without an exception.
                FormPrincipal.HacerRespaldo()
                ShowMessage.ShowMsg("SE CANCELÓ EL CORTE CON ÉXITO", ShowMsgImage.Info)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "cancelarCorte(" & fecha & ")")
        End Try
    End Sub
    ''' <summary>
    ''' Cancels every sale from today with status 2 for this branch, one at a time. It returns True
    ''' when there are none or when all of them were cancelled. It returns False on the first failed
    ''' cancellation or on any exception.
    ''' </summary>
    Public Function cancelarVentasConError() As Boolean
        Try
            'COMPROBAMOS QUE TENGAMOS VENTAS CON ERROR EN EL DÍA DE HOY
            If cnx.devolverRegistro("ClassVenta", "select id_venta from venta where status=2 and date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' limit 1;") Then
                Dim ids As String = ""
                ids = cnx.DevolverCAMPO("ClassVenta", "select group_concat(id_venta) from venta where status=2 and date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "'; ")

                If ids.Length > 0 Then
                    ' group_concat yields ids like "15,16,20". Each piece goes through CInt, so a
                    ' non-numeric piece throws and stops the loop, as does a sale whose
                    ' cancellation fails. The remaining sales stay uncancelled and the function
                    ' returns False.
                    Dim arrVentas As String() = ids.Split(","c)

                    For Each venta As String In arrVentas
                        ' Each sale is cancelled with Nothing as the second argument and a fixed
                        ' reason text. Sales already cancelled before a failure stay cancelled.
                        If Not CancelarVentaMostrador(CInt(venta), Nothing, "VENTA CANCELADA POR ERROR INTERNO, REVISIÓN POR EL DEPTO. DE SISTEMAS.") Then Return False
                    Next
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "cancelarVentasConError")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Prints a payment ticket on the report that matches the printer type: TERMICA uses
    ''' infoPagoEventoT, EPSON uses infoPagoEventoO, and any other value uses infoPagoEvento. The
    ''' three branches differ only in which report they use. cantidad defaults to "0" and is passed
    ''' both as given and converted to words by CantidadALetras.
    ''' </summary>
    Public Sub ImprimirTicketPago(Optional ByVal evento As String = "", Optional recibepago As String = "",
                                   Optional encargado As String = "", Optional mensaje As String = "", Optional cantidad As String = "0")
        Dim paramdiscretesucursal, paramdiscretefecha, paramdiscreteMensaje As ParameterDiscreteValue
        Dim parametroEvento As New ParameterField
        Dim paramdiscreterecibe, paramdiscreteencargado As ParameterDiscreteValue
        paramdiscretesucursal = New ParameterDiscreteValue
        paramdiscretefecha = New ParameterDiscreteValue
        paramdiscreterecibe = New ParameterDiscreteValue
        paramdiscreteencargado = New ParameterDiscreteValue
        paramdiscreteMensaje = New ParameterDiscreteValue
        Try
            Select Case ModuloVariablesGlobales.tipoImpresora.ToUpper
                Case "TERMICA"
                    ModuloVariablesGlobales.infoPagoEventoT.Refresh()

                    ' The branch name is read from the database on every call. An empty result
                    ' still prints, just with a blank name.
                    paramdiscretesucursal.Value = cnx.DevolverCAMPO("ClassVenta", "select nombre from sucursal where id_sucursal='" & IDSucursal & "';")

                    paramdiscretefecha.Value = ModuloVariablesGlobales.fechaHora
                    paramdiscreterecibe.Value = recibepago
                    paramdiscreteencargado.Value = encargado
                    paramdiscreteMensaje.Value = mensaje
                    FormReporte.CrystalReportViewer1.ReportSource = ModuloVariablesGlobales.infoPagoEventoT

                    ' Parameter order is 0 branch, 1 date and time from fechaHora, 2 message, 3
                    ' receiver, 4 person in charge, 5 amount, 6 amount in words, 7 event. This
                    ' order must match the report definition.
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(0, paramdiscretesucursal)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(1, paramdiscretefecha)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(2, paramdiscreteMensaje)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(3, paramdiscreterecibe)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(4, paramdiscreteencargado)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(5, cantidad)
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(6, CantidadALetras(cantidad))
                    ModuloVariablesGlobales.infoPagoEventoT.SetParameterValue(7, evento)

                    ModuloVariablesGlobales.infoPagoEventoT.PrintToPrinter(1, False, 0, 0)

                    ' After printing, the shared Parametros collection is cleared, and the global
                    ' report object is refreshed, disposed and closed. Each object is therefore
                    ' used for a single print here.
                    Parametros.Clear()
                    ModuloVariablesGlobales.infoPagoEventoT.Refresh()
                    ModuloVariablesGlobales.infoPagoEventoT.Dispose()
                    ModuloVariablesGlobales.infoPagoEventoT.Close()
                Case "EPSON"
                    ModuloVariablesGlobales.infoPagoEventoO.Refresh()

                    paramdiscretesucursal.Value = cnx.DevolverCAMPO("ClassVenta", "select nombre from sucursal where id_sucursal='" & IDSucursal & "';")

                    paramdiscretefecha.Value = ModuloVariablesGlobales.fechaHora
                    paramdiscreterecibe.Value = recibepago
                    paramdiscreteencargado.Value = encargado
                    paramdiscreteMensaje.Value = mensaje
                    FormReporte.CrystalReportViewer1.ReportSource = ModuloVariablesGlobales.infoPagoEventoO

                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(0, paramdiscretesucursal)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(1, paramdiscretefecha)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(2, paramdiscreteMensaje)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(3, paramdiscreterecibe)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(4, paramdiscreteencargado)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(5, cantidad)
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(6, CantidadALetras(cantidad))
                    ModuloVariablesGlobales.infoPagoEventoO.SetParameterValue(7, evento)
                    ModuloVariablesGlobales.infoPagoEventoO.PrintToPrinter(1, False, 0, 0)

                    Parametros.Clear()
                    ModuloVariablesGlobales.infoPagoEventoO.Refresh()
                    ModuloVariablesGlobales.infoPagoEventoO.Dispose()
                    ModuloVariablesGlobales.infoPagoEventoO.Close()
                Case Else
                    ModuloVariablesGlobales.infoPagoEvento.Refresh()

                    paramdiscretesucursal.Value = cnx.DevolverCAMPO("ClassVenta", "select nombre from sucursal where id_sucursal='" & IDSucursal & "';")

                    paramdiscretefecha.Value = ModuloVariablesGlobales.fechaHora
                    paramdiscreterecibe.Value = recibepago
                    paramdiscreteencargado.Value = encargado
                    paramdiscreteMensaje.Value = mensaje
                    FormReporte.CrystalReportViewer1.ReportSource = ModuloVariablesGlobales.infoPagoEvento

                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(0, paramdiscretesucursal)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(1, paramdiscretefecha)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(2, paramdiscreteMensaje)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(3, paramdiscreterecibe)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(4, paramdiscreteencargado)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(5, cantidad)
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(6, CantidadALetras(cantidad))
                    ModuloVariablesGlobales.infoPagoEvento.SetParameterValue(7, evento)
                    ModuloVariablesGlobales.infoPagoEvento.PrintToPrinter(1, False, 0, 0)

                    Parametros.Clear()
                    ModuloVariablesGlobales.infoPagoEvento.Refresh()
                    ModuloVariablesGlobales.infoPagoEvento.Dispose()
                    ModuloVariablesGlobales.infoPagoEvento.Close()
            End Select
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketVenta")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the text shown before a cut from today's active transfer-type inventory movements.
    ''' With soloMensaje False it is a confirmation prompt that lists only each transfer's label.
    ''' With soloMensaje True it is a notice that lists each label with its item details and a
    ''' reminder. On error it returns an empty string.
    ''' </summary>
    Public Function consultaTraspasos(Optional ByVal soloMensaje As Boolean = False) As String
        Dim entroTraspaso As Boolean = False
        Dim mensaje As String = ""
        Dim detalles As String = ""
        Try

            ' A movement with no matching active internal sale is labelled as incoming, using the
            ' source branch of its internal purchase. If neither table matches, concat returns
            ' null and the label prints as empty text. An outgoing transfer with surtido 0 gets ",
            ' Pendiente de aceptar" appended. The details column joins items as "quantity name"
            ' pairs, with the quantity truncated to two decimals, and uses the ticket description
            ' when there is one.
            Dim dtTraspasosCorte As DataTable = cnx.DataTable("select if(v.id_ventainterna is null,concat('T. DE ENTRADA DE: ', sC.nombre), " &
                                                                     "concat('T. DE SALIDA PARA: ', sV.nombre,if(v.surtido=0,', Pendiente de aceptar',''))) as traspaso, " &
                                                                     "(select group_concat(truncate(ifnull(imd.cantidad,0),2),' ',IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE)) " &
                                                                     "from inventariomovimientodetalle imd inner join articulo a on a.id_articulo=imd.id_articulo " &
                                                                     "where imd.id_inventariomovimiento=i.id_inventariomovimiento and imd.id_sucursal=i.id_sucursal " &
                                                                     "group by imd.id_inventariomovimiento) as detalles from inventariomovimiento i left join ventainterna v " &
                                                                     "on v.id_ventainterna=i.id_tabla and v.id_sucursal=i.id_sucursal and i.tabla='VENTAINTERNA' and v.status=1 " &
                                                                     "left join sucursal sV on sV.id_sucursal=v.ID_SUCURSALVENTA " &
                                                                     "left join comprainterna c on c.id_comprainterna=i.id_tabla and c.id_sucursal=i.id_sucursal " &
                                                                     "and i.tabla='COMPRAINTERNA' and c.status=1 left join sucursal sC on sC.id_sucursal=c.id_ventainternasucursal " &
                                                                     "where i.id_sucursal='" & IDSucursal & "' and date(i.fechaalta)=date(now()) and " &
                                                                     " i.id_tipomovimientoinventario in (select id_tipomovimientoinventario from tipomovimientoinventario " &
                                                                     "where traspaso=1 and status=1)and i.status=1 ;")

            If soloMensaje = False Then
                ' A negative row count cannot happen, so this is simply the no-transfers case.
                If dtTraspasosCorte.Rows.Count <= 0 Then
                    mensaje = "No se han registrado Traspasos de Entrada ni Salida el día de hoy." & vbNewLine &
                              "si la información es correcta da click en SI " & vbNewLine &
                              "e introduce tu usuario y contraseña para confirmar"


                Else
                    mensaje = "Verifica que la siguiente información sea correcta: " & vbNewLine
                    detalles = ""
                    For Each traspaso As DataRow In dtTraspasosCorte.Rows
                        detalles = detalles & "* " & traspaso(0).ToString() & vbNewLine
                    Next

                    mensaje = mensaje & detalles & vbNewLine & "Continúa e Introduce usuario y contraseña para confirmar"
                End If
            Else
                If dtTraspasosCorte.Rows.Count <= 0 Then
                    mensaje = "No se han registrado Traspasos de Entrada ni Salida el día de hoy."

                Else
                    mensaje = "Verifica que la siguiente información de traspasos sea correcta: " & vbNewLine
                    detalles = ""
                    For Each traspaso As DataRow In dtTraspasosCorte.Rows
                        ' Column 1 holds the comma-joined item list. It can be empty when a
                        ' movement has no detail rows.
                        detalles = detalles & "* " & traspaso(0).ToString() & vbNewLine & traspaso(1).ToString() & vbNewLine & vbNewLine
                    Next

                    mensaje = mensaje & detalles & "No olvides cargar correctamente tus traspasos de Entrada y " & vbNewLine &
                        "registrar tus traspasos de salida antes del corte."
                End If
            End If

            Return mensaje
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "consultaTraspasos()")
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns True when this branch has a measurement recorded today at or after 17:00 by database
    ''' time. Any error yields False. With no declared return type, callers receive the Boolean
    ''' boxed as Object.
    ''' </summary>
    Public Function RevisarMediciones()
        Dim idMedicion As String
        Dim entroMedicion As Boolean = False
        Try
            idMedicion = cnx.DevolverCAMPO("ClassVenta", "select id_medicion from medicion where id_sucursal = " & IDSucursal & " and date(fechaalta) = curdate() and time(fechaalta) >= '17:00:00' order by id_medicion desc limit 1")

            ' An empty field value is treated as meaning no measurement row was found.
            If idMedicion <> "" Then
                entroMedicion = True
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "RevisarMediciones")
        End Try
        Return entroMedicion
    End Function

    ''' <summary>
    ''' Same check as RevisarMediciones, but for measurements recorded today at or before 12:00:00.
    ''' </summary>
    Public Function RevisarMedicionesInicio()
        Dim idMedicion As String
        Dim entroMedicion As Boolean = False
        Try
            idMedicion = cnx.DevolverCAMPO("ClassVenta", "select id_medicion from medicion where id_sucursal = " & IDSucursal & " and date(fechaalta) = curdate() and time(fechaalta) <= '12:00:00' order by id_medicion desc limit 1")

            If idMedicion <> "" Then
                entroMedicion = True
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "RevisarMediciones")
        End Try
        Return entroMedicion
    End Function

    ''' <summary>
    ''' Returns True once the database clock has reached the configured capture time. Both values
    ''' are parsed as TimeSpan, so a setting of "18:30:00" against a current time of "19:05:12"
    ''' gives True. An empty or malformed setting makes Parse throw, and the method logs it under
    ''' formulario and returns False.
    ''' </summary>
    Public Function fnHorarioCapturaInventarioFisico(ByVal formulario As String) As Boolean
        Dim inventarioEntro As Boolean = False

        Dim horarioInventario As TimeSpan
        Dim horaActual As TimeSpan

        Try
            horarioInventario = TimeSpan.Parse(cnx.DevolverCAMPO("ClassInventario", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO CAPTURA INVENTARIO FISICO SUCURSAL';"))
            ' The current time comes from the database server's NOW(), not from the workstation
            ' clock.
            horaActual = TimeSpan.Parse(cnx.DevolverCAMPO("ClassInventario", "SELECT CONCAT(TIME(NOW())) HORA;"))

            If horaActual >= horarioInventario Then

                inventarioEntro = True

            End If

            Return inventarioEntro

        Catch ex As Exception
            cnx.Log(ex.Message, formulario, "fnHorarioCapturaInventarioFisico")
            Return False
        End Try
    End Function
End Class
