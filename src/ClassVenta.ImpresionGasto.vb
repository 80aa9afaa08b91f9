' Prints a cash withdrawal or expense ticket for one cash movement through Crystal Reports. The
' configured printer type selects one of three report objects: thermal, Epson, or a default for
' any other value. The three branches then follow the same steps. Each one queries the movement's
' branch, date, time, type, amount, cashier and supervisor from MySQL, copies the first row into
' report parameters and prints one copy. The function returns False if any step throws and True
' otherwise.
Option Strict Off

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports system.IO.Ports
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc

Imports System.Drawing.Printing

Imports System.Net.Mail

Partial Public Class ClassVenta

#Region "Impresion"
   
    'Para imprimir el ticket de retiro de caja
    Public Function ImprimirTicketRetiroGasto(ByVal ID_retiro As Integer) As Boolean
        ' Each parameter is a discrete value so SetParameterValue can take it directly. When no
        ' row matches, these keep no assigned value and are still passed to the report.
        Dim nomSucursal As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim fecha As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim hora As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim tipo_gasto As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim cantidad As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim cantidad_letra As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim cajero As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim supervisor As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim Tipo_imp As String = ""


        Dim dr As MySqlDataReader
        Try
            ' ToUpper makes the comparison case-insensitive, so "termica" also selects the thermal
            ' report. If tipoImpresora is Nothing, this call throws and the Catch returns False.
            Dim val = tipoImpresora.ToUpper
            If val = "TERMICA" Then
                infoRetiroT.Refresh()
                ' The filter needs the movement id, status 1 and the current branch IDSucursal. A
                ' movement from another branch or with another status therefore yields no row. The
                ' inner joins also drop any movement without a matching authorizer (ID_AUTORIZA)
                ' or tipoventa row. Names join nombre and apellido with a space, and the if turns
                ' a null apellido into an empty string, because MySQL concat returns NULL as soon
                ' as any argument is NULL.
                dr = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " &
 " tm.descripcion as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " &
 " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor " &
 " FROM cajamovimiento cm " &
 " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " &
 " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " &
 " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " &
 " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " &
 " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja)" &
 " WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1 " &
 " AND cm.ID_SUCURSAL='" & IDSucursal & "';")

                ' Read's result is not used; HasRows alone decides whether fields are copied. With
                ' no row, the ticket is still sent to the printer carrying only the folio.
                dr.Read()
                If dr.HasRows Then
                    nomSucursal.Value = dr.GetValue(0) ' nombre sucursal
                    fecha.Value = dr.GetValue(1) 'fecha
                    hora.Value = dr.GetValue(2) 'hora
                    Tipo_imp = "GASTOS DE SUCURSAL"

                    tipo_gasto.Value = dr.GetValue(3) 'tipo de gasto
                    cantidad.Value = dr.GetValue(4)
                    ' The same amount column feeds both the numeric parameter and CantidadALetras
                    ' for the written-out amount.
                    cantidad_letra.Value = CantidadALetras(dr.GetValue(4)) 'cantidad con letra
                    cajero.Value = dr.GetValue(5) 'cajero
                    ' Column 6 is the supervisor name. When it is DBNull, the ticket shows a
                    ' placeholder asking for the supervisor's name and signature.
                    If Not (dr.GetValue(6) Is DBNull.Value) Then
                        supervisor.Value = dr.GetValue(6)
                    Else
                        supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                    End If


                End If
                ' The reader is closed and the connection released before the report is filled, so
                ' the database is not held during printing.
                dr.Close()
                cnx.Desconecta()

                ' The folio is the id passed in, not a query value, so it is set even when no row
                ' was found. Each parameter name must exist in the report definition, otherwise
                ' SetParameterValue throws and the Catch returns False.
                infoRetiroT.SetParameterValue("folio", ID_retiro)
                infoRetiroT.SetParameterValue("nombreSucursal", nomSucursal)
                infoRetiroT.SetParameterValue("fecha", fecha)
                infoRetiroT.SetParameterValue("tipoventa", tipo_gasto)
                infoRetiroT.SetParameterValue("cantidad", cantidad)
                infoRetiroT.SetParameterValue("cantidad_letra", cantidad_letra)
                infoRetiroT.SetParameterValue("cajero", cajero)
                infoRetiroT.SetParameterValue("supervisor", supervisor)
                infoRetiroT.SetParameterValue("hora", hora)


                ' One uncollated copy is printed; start and end page 0 mean all pages, on the
                ' printer the report is set to use.
                infoRetiroT.PrintToPrinter(1, False, 0, 0)

                ' After printing, the report is refreshed, disposed and closed, and the ticket
                ' field is disposed too, in that order.
                infoRetiroT.Refresh()
                infoRetiroT.Dispose()

                ticket.Dispose()
                infoRetiroT.Close()
            Else
                ' This branch handles the Epson printer. It runs the same query and parameter
                ' mapping as the thermal branch, applied to infoRetiroO.
                If val = "EPSON" Then
                    infoRetiroO.Refresh()
                    dr = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " &
 " tm.descripcion as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " &
 " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor " &
 " FROM cajamovimiento cm " &
 " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " &
 " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " &
 " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " &
 " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " &
 " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja)" &
 " WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1 " &
 " AND cm.ID_SUCURSAL='" & IDSucursal & "';")

                    dr.Read()
                    If dr.HasRows Then
                        nomSucursal.Value = dr.GetValue(0) ' nombre sucursal
                        fecha.Value = dr.GetValue(1) 'fecha
                        hora.Value = dr.GetValue(2) 'hora
                        Tipo_imp = "GASTOS DE SUCURSAL"

                        tipo_gasto.Value = dr.GetValue(3) 'tipo de gasto
                        cantidad.Value = dr.GetValue(4)
                        cantidad_letra.Value = CantidadALetras(dr.GetValue(4)) 'cantidad con letra
                        cajero.Value = dr.GetValue(5) 'cajero
                        If Not (dr.GetValue(6) Is DBNull.Value) Then
                            supervisor.Value = dr.GetValue(6)
                        Else
                            supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                        End If


                    End If
                    dr.Close()
                    cnx.Desconecta()

                    infoRetiroO.SetParameterValue("folio", ID_retiro)
                    infoRetiroO.SetParameterValue("nombreSucursal", nomSucursal)
                    infoRetiroO.SetParameterValue("fecha", fecha)
                    infoRetiroO.SetParameterValue("tipoventa", tipo_gasto)
                    infoRetiroO.SetParameterValue("cantidad", cantidad)
                    infoRetiroO.SetParameterValue("cantidad_letra", cantidad_letra)
                    infoRetiroO.SetParameterValue("cajero", cajero)
                    infoRetiroO.SetParameterValue("supervisor", supervisor)
                    infoRetiroO.SetParameterValue("hora", hora)

                    infoRetiroO.PrintToPrinter(1, False, 0, 0)

                    infoRetiroO.Refresh()
                    infoRetiroO.Dispose()

                    ticket.Dispose()
                    infoRetiroO.Close()
                Else
                    ' This branch covers any printer type other than TERMICA or EPSON, including
                    ' an empty string, using infoRetiro.
                    infoRetiro.Refresh()
                    dr = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " &
 " tm.descripcion as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " &
 " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor " &
 " FROM cajamovimiento cm " &
 " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " &
 " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " &
 " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " &
 " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " &
 " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja)" &
 " WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1 " &
 " AND cm.ID_SUCURSAL='" & IDSucursal & "';")

                    ' HasRows again decides whether values are copied; with no match, only the
                    ' folio reaches the printed ticket.
                    dr.Read()
                    If dr.HasRows Then
                        nomSucursal.Value = dr.GetValue(0) ' nombre sucursal
                        fecha.Value = dr.GetValue(1) 'fecha
                        hora.Value = dr.GetValue(2) 'hora
                        Tipo_imp = "GASTOS DE SUCURSAL"

                        tipo_gasto.Value = dr.GetValue(3) 'tipo de gasto
                        cantidad.Value = dr.GetValue(4)
                        cantidad_letra.Value = CantidadALetras(dr.GetValue(4)) 'cantidad con letra
                        cajero.Value = dr.GetValue(5) 'cajero
                        If Not (dr.GetValue(6) Is DBNull.Value) Then
                            supervisor.Value = dr.GetValue(6)
                        Else
                            supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                        End If


                    End If
                    dr.Close()
                    cnx.Desconecta()

                    ' These are the same parameter names as the other two branches, so all three
                    ' report layouts must define folio, nombreSucursal, fecha, tipoventa,
                    ' cantidad, cantidad_letra, cajero, supervisor and hora.
                    infoRetiro.SetParameterValue("folio", ID_retiro)
                    infoRetiro.SetParameterValue("nombreSucursal", nomSucursal)
                    infoRetiro.SetParameterValue("fecha", fecha)
                    infoRetiro.SetParameterValue("tipoventa", tipo_gasto)
                    infoRetiro.SetParameterValue("cantidad", cantidad)
                    infoRetiro.SetParameterValue("cantidad_letra", cantidad_letra)
                    infoRetiro.SetParameterValue("cajero", cajero)
                    infoRetiro.SetParameterValue("supervisor", supervisor)
                    infoRetiro.SetParameterValue("hora", hora)

                    infoRetiro.PrintToPrinter(1, False, 0, 0)

                    infoRetiro.Refresh()
                    infoRetiro.Dispose()

                    ticket.Dispose()
                    infoRetiro.Close()
                End If
            End If
            
        Catch ex As Exception
            ' Any exception from the query, parameter setting or printing is logged with the class
            ' and method labels. The cleanup steps after the failing line are skipped, and the
            ' caller gets False.
            cnx.Log(ex.Message, "classVenta", "ImprimirTicketRetiro")
            Return False
        End Try
        ' True means no exception was raised, which includes the case where no matching movement
        ' was found and a mostly empty ticket was printed.
        Return True

    End Function

#End Region

End Class
