' Cancels sales by setting status flags on their database rows instead of deleting them, and
' reverses side effects such as inventory movements and loyalty-card points.
' CancelarVentaMostrador runs the steps in order: the general sale rows, then the inventory
' movements, the pending VENTATMP entry and any linked Cortesia row, and finally the points card.
' cancelacionFolioPendiente is a separate path that marks the sale with status 3 rather than 0,
' records an event, reverses points and prints a cancelled ticket for counter sales. All SQL goes
' through the shared cnx object, and each method catches its own exceptions, logs them with
' cnx.Log and returns False.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Linq
Imports MySql.Data
Imports WindowsApplication1.ClassUtilidades
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class ClassVenta


    ''' <summary>
    ''' Each step logs its own errors and returns False; the first step that fails stops the
    ''' cancellation and False is returned. Steps already run stay applied.
    ''' </summary>
    Public Function CancelarVentaMostrador(ByVal ID_venta As Integer, ByVal grid As DataGridView, Optional ByVal observacion As String = "") As Boolean
        ' Holds the branch id, read once, so that every step addresses the same sale key: the sale
        ' id plus this branch.
        Dim suc As Integer

        Try
            suc = IDSucursal

            ' A blank or whitespace-only note is left as it came; any other note is trimmed and
            ' upper-cased before it is stored.
            If Trim(observacion).Length > 0 Then
                observacion = Trim(observacion).ToUpper
            End If


            'REALIZA LA CANCELACION EN LA BD VENTA
            If Not cancelacionVentaGral(ID_venta, suc, grid, observacion) Then Return False
            ' Runs only after the sale rows are already at status 0; if this step returns False,
            ' those rows stay cancelled.
            If Not cancelacionVentaMovInventario(ID_venta, suc, grid, observacion) Then Return False

            'cancela el servicio pendiente para que no aparezca en el punto de venta
            cnx.Desconecta()
            ' The VENTATMP row is matched by ID_TABLA and ID_TABLASUCURSAL, the sale id and
            ' branch. DETALLE gets the cancellation text plus the escaped note, and COBRADO is
            ' reset to 0.
            cnx.manipuladorDatos("UPDATE VENTATMP SET STATUS=0, DETALLE='VENTA CANCELADA. " & MySqlHelper.EscapeString(observacion.ToUpper) & "', COBRADO=0, actualizacion=now(), " &
                                 " ID_SUCURSALACTUALIZA='" & IDSucursal & "' WHERE ID_TABLA='" & ID_venta & "' AND ID_TABLASUCURSAL='" & suc & "' ", False)

            ' Val turns an empty or missing result into 0, so a sale with no VENTATMP row gives
            ' cor = 0.
            Dim cor As Integer = Val(cnx.DevolverCAMPO("ClassVenta", "SELECT id_venta FROM VENTATMP WHERE ID_TABLA='" & ID_venta & "' AND ID_TABLASUCURSAL='" & suc & "' "))
            ' For an Integer, Nothing equals 0, so both tests reduce to cor <> 0. For example, a
            ' VENTATMP row with id_venta 57 sets the Cortesia rows with ID_VENTA 57 to status 0.
            If cor <> 0 Or cor <> Nothing Then
                ' en caso de que sea cortesia se ponde  0 para que pueda ser eliminar
                cnx.manipuladorDatos("UPDATE Cortesia SET Status = 0 Where ID_VENTA = " & cor, False)
            End If


            ' Points reversal runs last, and its False result ends the method like the earlier
            ' steps.
            If Not cancelacionTarjetaPuntos(ID_venta, suc, grid, observacion) Then Return False

        Catch ex As Exception
            ' Catches only errors raised by this method's own statements; the step methods catch
            ' their own errors and report them through their False return.
            cnx.Log(ex.Message, "ClassVenta", "CancelarVentaMostrador")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' A single multi-table UPDATE sets status 0 and timestamps on the sale header and its detail
    ''' lines, and, through left joins, on any sub-detail and payment rows. Because ventadetalle is
    ''' an inner join, a sale with no detail lines is not matched and its header stays unchanged.
    ''' </summary>
    Public Function cancelacionVentaGral(ByVal ID_venta As Integer, ByVal suc As Integer, ByVal grid As DataGridView, Optional ByVal observacion As String = "") As Boolean
        Try

            ' observacion & "" turns Nothing into an empty string before escaping, so a missing
            ' note is stored as an empty observacion.
            cnx.manipuladorDatos(" update venta v inner join ventadetalle vd on (vd.id_venta = v.id_venta and vd.id_ventasucursal = v.id_sucursal) " &
                                 " left join ventadetallesub vsd on (vsd.id_ventadetalle = vd.id_ventadetalle and vsd.id_ventadetallesucursal = vd.id_sucursal) " &
                                 " left join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
                                 " set v.status=0, v.actualizacion=now(), vd.status=0, vd.actualizacion=now(), " &
                                 " vsd.status=0, vsd.actualizacion=now(), v.observacion='" & MySqlHelper.EscapeString(observacion & "") & "', " &
                                 " vdp.status=0, vdp.actualizacion=now(), vdp.id_sucursalactualiza='" & IDSucursal & "' " &
                                 " where v.id_venta='" & ID_venta & "' AND vd.id_venta='" & ID_venta & "' /*AND v.status=1*/ " &
                                 " AND v.id_sucursal='" & suc & "';", False)

            ' A tiempo row is cancelled only when the branch matches both as the sale's branch and
            ' as the row's own branch.
            cnx.manipuladorDatos(" UPDATE tiempo SET status=0, actualizacion=now() WHERE id_venta='" & ID_venta & "' " &
                                 " AND id_ventasucursal ='" & suc & "' AND id_sucursal='" & suc & "';", False)

            cnx.manipuladorDatos("update relacionventacolonia set status=0 where id_venta='" & ID_venta & "' and id_ventasucursal='" & suc & "';", False)

            'REALIZA LA CANCELACION EN LA BD VENTATMP
            cnx.manipuladorDatos("UPDATE VENTATMP SET STATUS=0, DETALLE='VENTA CANCELADA. " & MySqlHelper.EscapeString(observacion.ToUpper) & "', COBRADO=0, actualizacion=now(), " &
                                 " ID_SUCURSALACTUALIZA='" & IDSucursal & "' WHERE ID_TABLA='" & ID_venta & "' AND ID_TABLASUCURSAL='" & IDSucursal & "' ", False)
        Catch ex As Exception
            ' The error is logged and False is returned; any updates that ran before the exception
            ' stay applied.
            cnx.Log(ex.Message, "ClassVenta", "cancelacionVentaGral")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Marks venta and tiempo with status 3, which differs from the 0 used by a full cancellation;
    ''' VENTATMP still gets status 0 with a fixed text. Every branch filter uses IDSucursal.
    ''' </summary>
    Public Function cancelacionFolioPendiente(ByVal folio As Integer, ByVal cliente As String, ByVal tipoventa As String, ByVal fecha As String, ByVal sucursal As String, Optional ByVal IDMotivo As Integer = 0) As Boolean
        Dim IDcriterioAceptacion As Integer
        Try
            cnx.manipuladorDatos("update venta set status=3, actualizacion=now() where id_venta='" & folio & "' and id_sucursal='" & IDSucursal & "' ", False)
            cnx.manipuladorDatos(" UPDATE tiempo SET status=3, actualizacion=now() WHERE id_venta='" & folio & "' " &
                                 " AND id_ventasucursal ='" & IDSucursal & "'  AND id_sucursal='" & IDSucursal & "';", False)
            cnx.manipuladorDatos("UPDATE VENTATMP SET STATUS=0, DETALLE='VENTA CANCELADA. TEMPORALMENTE', COBRADO=0, actualizacion=now(), " &
                                 " ID_SUCURSALACTUALIZA='" & IDSucursal & "' WHERE ID_TABLA='" & folio & "' AND ID_TABLASUCURSAL='" & IDSucursal & "' ", False)

            '--- GUARDAR SUCESO
            IDcriterioAceptacion = cnx.DevolverCAMPO("ClassVenta", "Select id_criterioaceptacion From tipo_suceso Where id_tiposuceso = " & SucesosID)
            ' The acceptance criterion is read from tipo_suceso for SucesosID. The motive is
            ' IDMotivo when it is non-zero; with the default 0, IDSucesosMotivo is used instead.
            cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", "cancelacionFolioPendiente", "Cancelacion Folio Pendiente", IDcriterioAceptacion, If(IDMotivo <> 0, IDMotivo, IDSucesosMotivo), "CANCELACION DE VENTA CON FOLIO: " & folio & "-" & tipoventa, IDUsuario, IDUsuarioSucursal, 0)

            '' cancelar los pagos hechos con tarjeta de puntos.
            cancelacionTarjetaPuntos(folio, IDSucursal, Nothing, "")


            ' si es mostrador imprimir el ticket del pago
            If tipoventa = "MOSTRADOR" Then
                ' Only counter sales print a ticket, built from the strings passed in rather than
                ' from re-read data.
                ImprimirTicketCancelado(folio, cliente, tipoventa, fecha, sucursal, "", False)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "cancelacionFolioPendiente")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sets status 0 on the inventory movements tied to the sale (tabla 'VENTA', id_tabla equal to
    ''' the sale id) and on their detail rows. It then re-reads the article and quantity of each
    ''' detail row and hands each pair to Inventario.Inventario.
    ''' </summary>
    Public Function cancelacionVentaMovInventario(ByVal ID_venta As Integer, ByVal suc As Integer, ByVal grid As DataGridView, Optional ByVal observacion As String = "") As Boolean
        Try

            cnx.manipuladorDatos(" UPDATE inventariomovimiento im " &
                                 " left join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                                 "  set im.status=0, imd.status=0, imd.actualizacion=now(), im.actualizacion=now() " &
                                 " where im.id_sucursal='" & suc & "' and im.tabla='VENTA' and im.id_tabla='" & ID_venta & "';", False)

            cnx.Desconecta()
            Dim drr As MySqlDataReader
            ' The select has no status filter, so it returns the rows just set to 0. Because of
            ' the left join, a movement with no detail rows still yields one row, with null
            ' article and quantity.
            drr = cnx.consulta(" SELECT id_articulo,cantidad FROM inventariomovimiento im " &
                               " left join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                               "where im.id_sucursal='" & suc & "' and im.tabla='VENTA' and im.id_tabla='" & ID_venta & "';")
            If drr.HasRows Then
                While drr.Read
                    ' Each row passes its article and quantity; the remaining arguments are always
                    ' the same constants.
                    Inventario.Inventario(drr.GetValue(0), drr.GetValue(1), Nothing, 0, True, False)
                End While
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "cancelacionVentaMovInventario(" & ID_venta & "," & suc & ")")
            Return False
        End Try
        Return True
    End Function

    'cancelacion de pago con tarjeta de puntos.
    Public Function cancelacionTarjetaPuntos(ByVal ID_venta As Integer, ByVal suc As Integer, ByVal grid As DataGridView, Optional ByVal observacion As String = "") As Boolean
        ' For each card, adds the points redeemed on this sale and subtracts the points earned on
        ' it, counting only active movements of that card; for example, 50 redeemed and 8 earned
        ' gives saldo + 42. movimientos drops by one per card. A card is chosen when its id and
        ' its branch each appear among the sale's active movements.
        Try
            ' el select asigna el saldo que se uso para una compra,
            ' -- el select es para descontar los puntos ganados  en una compra para tarjetaPuntos.
            cnx.manipuladorDatos(" update tarjetapuntos set  saldo = saldo +" &
                                 " ifnull((select sum(puntoscanjeados) from tarjetapuntosmovimiento where id_venta='" & ID_venta & "' " &
                                 " AND id_ventasucursal='" & suc & "' and id_sucursal ='" & suc & "' and status=1 " &
                                 " AND tarjetapuntosmovimiento.ID_TARJETAPUNTOS = tarjetapuntos.id_tarjetapuntos AND tarjetapuntosmovimiento.ID_TARJETAPUNTOSSUCURSAL = tarjetapuntos.id_sucursal),0) " &
                                 " - ifnull((select sum(puntosgenerados) from tarjetapuntosmovimiento where id_venta='" & ID_venta & "' " &
                                 " and id_ventasucursal='" & suc & "' and id_sucursal ='" & suc & "' and status=1 " &
                                 " AND tarjetapuntosmovimiento.ID_TARJETAPUNTOS = tarjetapuntos.id_tarjetapuntos AND tarjetapuntosmovimiento.ID_TARJETAPUNTOSSUCURSAL = tarjetapuntos.id_sucursal),0), " &
                                 " id_sucursalactualiza='" & IDSucursal & "', movimientos=movimientos-1 " &
                                 " where id_tarjetapuntos in (select ID_TARJETAPUNTOS from tarjetapuntosmovimiento where id_venta='" & ID_venta & "' " &
                                 " AND id_ventasucursal='" & suc & "' and id_sucursal ='" & suc & "' and status=1) " &
                                 " AND id_sucursal in (select ID_TARJETAPUNTOSSUCURSAL from tarjetapuntosmovimiento where id_venta='" & ID_venta & "' " &
                                 " AND id_ventasucursal='" & suc & "' and id_sucursal ='" & suc & "' and status=1);", False)
            ' Must run after the balance update, because that update sums only status=1 movements.
            ' Once they are set to 0, calling the method again for the same sale changes no card.
            cnx.manipuladorDatos(" update tarjetapuntosmovimiento set  status=0, actualizacion=now(), id_sucursalactualiza='" & IDSucursal & "' " &
                                 " where id_venta='" & ID_venta & "' AND ID_VENTASUCURSAL='" & suc & "' and status=1 AND id_sucursal ='" & suc & "';", False)

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "cancelacionTarjetaPuntos(" & ID_venta & "," & suc & ")")
            Return False
        End Try
        Return True
    End Function

End Class
