' Prints the ticket for a cash movement identified by ID_retiro by filling one of three Crystal
' Reports documents, chosen by the configured printer type. Each document gets header fields from
' the cajamovimiento row and a detail table of that movement's denominations. Every branch runs
' the same steps in the same order: read the movement row, close the reader and disconnect, load
' the denomination rows, bind them, set every parameter, print, then refresh, dispose and close
' the report objects. Shared state comes from the imported global modules: cnx for all database
' work, IDSucursal to scope every query to the current branch, and tipoImpresora to pick the
' layout. Any exception is only logged, so callers get no signal that printing failed.
Imports WindowsApplication1.ModuloVariablesGlobales
Imports WindowsApplication1.ModuloFunciones


Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports System.Drawing.Printing


Partial Public Class ClassVenta

    ''' <summary>
    ''' ID_retiro is used three ways: it is the cajamovimiento id looked up, the key for the
    ''' denominacionesretiros rows, and the value printed as the "folio" parameter. NumeroRetiro
    ''' defaults to an empty string and is passed through unchanged as "numeroticket".
    ''' </summary>
    Public Sub ImprimirTicketRetiro(ByVal ID_retiro As Integer, Optional ByVal NumeroRetiro As String = "")
        Try
            Dim nombre As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim FECHA As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim hora As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim cantidad As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim cantidad_letra As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim cajero As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim supervisor As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim tipoventaParameter As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim tipoventa As String = ""
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim op As String
            Dim dt As New DataTable
            ' The 'OPERATIVO COMO REPARTIDOR' setting decides how users are joined below. Only the
            ' exact text "0" selects the joins that also match each user's branch columns; any
            ' other value joins on user id alone. This value and the branch clave are both read
            ' once before the printer type is checked, so all three layouts receive them.
            op = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            Dim clave As String = cnx.DevolverCAMPO("ClassVenta", "select clave from sucursal where id_sucursal = " & IDSucursal)
            ' The printer type is upper-cased before comparison, so "termica" or "Epson" also
            ' match. Any other value, including an empty one, falls through to the default
            ' infoRetiro layout.
            Select Case tipoImpresora.ToUpper
                Case "TERMICA"

                    ' TERMICA uses infoRetiroT and is the only layout that prints a second, marked
                    ' copy.
                    infoRetiroT.Refresh()
                    If (op = "0") Then
                        ' With op "0", both the cashier (u) and the authorizer (U2) must match on
                        ' id and on their own branch column, so the same user id under another
                        ' branch is not joined. The GetValue indexes below rely on the select
                        ' order: 0 name, 1 date, 2 time, 3 tipo, 4 cantidad, 5 cajero, 6
                        ' supervisor. Every join is inner, so the query returns nothing if any
                        ' joined row is missing, if status is not 1, or if the movement belongs to
                        ' another branch.
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    Else
                        ' Same query without the branch conditions on the two user joins; the
                        ' select list and the WHERE filter are identical, so the column indexes
                        ' read below still apply.
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    End If

                    ' Read is called before HasRows is checked. When no row matched, the block is
                    ' skipped and every parameter object keeps its empty default value, while the
                    ' denomination table is still loaded and the ticket still prints.
                    reader.Read()
                    If reader.HasRows Then
                        nombre.Value = reader.GetValue(0)
                        FECHA.Value = reader.GetValue(1)
                        hora.Value = reader.GetValue(2)
                        tipoventa = reader.GetValue(3)
                        tipoventaParameter.Value = reader.GetValue(3)
                        cantidad.Value = reader.GetValue(4)
                        ' The amount at index 4 is printed as-is through cantidad and is also
                        ' passed through CantidadALetras to fill cantidad_letra.
                        cantidad_letra.Value = CantidadALetras(reader.GetValue(4))
                        cajero.Value = reader.GetValue(5)
                        ' CONCAT returns NULL when u2.nombre is NULL, so this column can come back
                        ' as DBNull. In that case the literal caption asking for the supervisor's
                        ' name and signature is printed in its place.
                        If Not reader.GetValue(6) Is DBNull.Value Then
                            supervisor.Value = reader.GetValue(6)
                        Else
                            supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                        End If

                    End If
                    ' The reader is closed and the connection released before cnx.DataTable runs
                    ' the next query, so no reader is left open on cnx while the denomination rows
                    ' load.
                    reader.Close()
                    cnx.Desconecta()
                    ' Each denomination row gets a computed total column; for example,
                    ' denominacionretiro 200 with cantidad 3 yields total 600. Only rows with
                    ' status 1 for this movement and branch are included. An empty result still
                    ' prints a ticket with just the header parameters.
                    dt = cnx.DataTable("SELECT denominacionretiro, cantidad, denominacionretiro*cantidad total " & _
                                            " FROM denominacionesretiros WHERE id_retiro = " & ID_retiro & " AND id_sucursal = " & IDSucursal & " AND status = 1;")
                    dt.TableName = "dtDenominacionesRetiros"
                    infoRetiroT.SetDataSource(dt)
                    ' Parameter names must match those defined in the report. Each one receives
                    ' the ParameterDiscreteValue filled from the query row, except folio,
                    ' numeroticket and clave, which are passed plain values.
                    infoRetiroT.SetParameterValue("nombreSucursal", nombre)
                    infoRetiroT.SetParameterValue("fecha", FECHA)
                    infoRetiroT.SetParameterValue("tipoventa", tipoventaParameter)
                    infoRetiroT.SetParameterValue("cantidad", cantidad)
                    infoRetiroT.SetParameterValue("cantidad_letra", cantidad_letra)
                    infoRetiroT.SetParameterValue("cajero", cajero)
                    infoRetiroT.SetParameterValue("supervisor", supervisor)
                    infoRetiroT.SetParameterValue("hora", hora)
                    infoRetiroT.SetParameterValue("folio", ID_retiro)
                    infoRetiroT.SetParameterValue("numeroticket", NumeroRetiro)

                    infoRetiroT.SetParameterValue("clave", clave)
                    ' PrintToPrinter(1, False, 0, 0) sends one uncollated copy, and start and end
                    ' page 0 print all pages. At this point the data source and every parameter
                    ' are already set.
                    infoRetiroT.PrintToPrinter(1, False, 0, 0)
                    ' The branch name parameter is rebuilt with a "COPIA " prefix and set again so
                    ' the second print is marked as the copy. For example, a branch named CENTRO
                    ' prints CENTRO on the first ticket and COPIA CENTRO on the second. The other
                    ' parameters and the data source stay as they were for the first print.
                    nombre.Value = "COPIA " & nombre.Value
                    infoRetiroT.SetParameterValue("nombreSucursal", nombre)

                    infoRetiroT.PrintToPrinter(1, False, 0, 0)
                    ' After printing, the report is refreshed, disposed and closed, and ticket is
                    ' disposed too; the same closing sequence ends every layout.
                    infoRetiroT.Refresh()
                    infoRetiroT.Dispose()
                    ticket.Dispose()
                    infoRetiroT.Close()

                ' EPSON uses infoRetiroO with the same queries and parameters as the thermal
                ' branch but prints a single ticket with no copy.
                Case "EPSON"

                    infoRetiroO.Refresh()
                    ' op chooses between the branch-aware and id-only user joins exactly as in the
                    ' thermal branch. The select order must stay the same because the indexes
                    ' below read the row by position.
                    If (op = "0") Then
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    Else
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    End If

                    ' If no row matches, the parameters stay at their empty defaults and the
                    ' ticket still prints.
                    reader.Read()
                    If reader.HasRows Then
                        nombre.Value = reader.GetValue(0)
                        FECHA.Value = reader.GetValue(1)
                        hora.Value = reader.GetValue(2)
                        tipoventa = reader.GetValue(3)
                        tipoventaParameter.Value = reader.GetValue(3)
                        cantidad.Value = reader.GetValue(4)
                        cantidad_letra.Value = CantidadALetras(reader.GetValue(4))
                        cajero.Value = reader.GetValue(5)
                        ' A null supervisor name is replaced by the same placeholder caption used
                        ' in the other layouts.
                        If Not reader.GetValue(6) Is DBNull.Value Then
                            supervisor.Value = reader.GetValue(6)
                        Else
                            supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                        End If

                    End If
                    ' The reader is closed and the connection released before the denominations
                    ' are loaded through cnx.
                    reader.Close()
                    cnx.Desconecta()
                    ' This denomination query and its computed total column are repeated in all
                    ' three branches, so a change to the detail columns must be made in each of
                    ' them.
                    dt = cnx.DataTable("SELECT denominacionretiro, cantidad, denominacionretiro*cantidad total " & _
                                            " FROM denominacionesretiros WHERE id_retiro = " & ID_retiro & " AND id_sucursal = " & IDSucursal & " AND status = 1;")
                    dt.TableName = "dtDenominacionesRetiros"
                    infoRetiroO.SetDataSource(dt)
                    infoRetiroO.SetParameterValue("nombreSucursal", nombre)
                    infoRetiroO.SetParameterValue("fecha", FECHA)
                    infoRetiroO.SetParameterValue("tipoventa", tipoventaParameter)
                    infoRetiroO.SetParameterValue("cantidad", cantidad)
                    infoRetiroO.SetParameterValue("cantidad_letra", cantidad_letra)
                    infoRetiroO.SetParameterValue("cajero", cajero)
                    infoRetiroO.SetParameterValue("supervisor", supervisor)
                    infoRetiroO.SetParameterValue("hora", hora)
                    infoRetiroO.SetParameterValue("folio", ID_retiro)
                    infoRetiroO.SetParameterValue("numeroticket", NumeroRetiro)
                    infoRetiroO.SetParameterValue("clave", clave)
                    ' This layout prints one copy only. numeroticket and clave were set just
                    ' before, so every report parameter is filled by this call.
                    infoRetiroO.PrintToPrinter(1, False, 0, 0)
                    infoRetiroO.Refresh()
                    infoRetiroO.Dispose()
                    ticket.Dispose()
                    infoRetiroO.Close()

                ' Any other printer type, including an empty value, uses infoRetiro. Like EPSON,
                ' it prints a single ticket.
                Case Else
                    infoRetiro.Refresh()
                    ' The join choice by op and the column positions are the same as in the two
                    ' branches above.
                    If (op = "0") Then
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario AND u.id_sucursal = cm.id_usuariosucursal) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA AND U2.ID_SUCURSAL=CM.ID_AUTORIZASUCURSAL) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    Else
                        reader = cnx.consulta(" SELECT s.nombre, date(cm.fechaalta) as fecha, DATE_FORMAT(cm.FECHAALTA, '%H:%i') as hora, " & _
                                                                            " tv.tipo as tipo, cm.cantidad, concat(u.nombre,' ',if(u.apellido is null,'',u.apellido)) as cajero, " & _
                                                                            " concat(u2.nombre,' ',if(u2.apellido is null,'',u2.apellido)) as supervisor  FROM cajamovimiento cm " & _
                                                                            " inner join sucursal s on (s.id_sucursal = cm.id_sucursal) " & _
                                                                            " inner join usuario u on (u.id_usuario = cm.id_usuario) " & _
                                                                            " INNER JOIN USUARIO U2 ON (U2.ID_USUARIO=CM.ID_AUTORIZA) " & _
                                                                            " inner join tipoventa tv on (tv.id_tipoventa = cm.id_tipoventa) " & _
                                                                            " inner join tipomovimientocaja tm on (tm.id_tipomovimientocaja = cm.id_tipomovimientocaja) " & _
                                                                            "WHERE cm.id_movimientocaja='" & ID_retiro & "' AND cm.status=1  AND cm.ID_SUCURSAL='" & IDSucursal & "';")
                    End If

                    ' With no matching row, the header parameters stay empty, but the denomination
                    ' table and the print still run.
                    reader.Read()
                    If reader.HasRows Then
                        nombre.Value = reader.GetValue(0)
                        FECHA.Value = reader.GetValue(1)
                        hora.Value = reader.GetValue(2)
                        tipoventa = reader.GetValue(3)
                        tipoventaParameter.Value = reader.GetValue(3)
                        cantidad.Value = reader.GetValue(4)
                        cantidad_letra.Value = CantidadALetras(reader.GetValue(4))
                        cajero.Value = reader.GetValue(5)

                        ' A DBNull supervisor prints the placeholder caption instead of a name.
                        If Not reader.GetValue(6) Is DBNull.Value Then
                            supervisor.Value = reader.GetValue(6)
                        Else
                            supervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                        End If

                    End If
                    ' The reader must be closed and the connection released before cnx.DataTable
                    ' issues the denomination query.
                    reader.Close()
                    cnx.Desconecta()
                    dt = cnx.DataTable("SELECT denominacionretiro, cantidad, denominacionretiro*cantidad total " & _
                                       " FROM denominacionesretiros WHERE id_retiro = " & ID_retiro & " AND id_sucursal = " & IDSucursal & " AND status = 1;")
                    dt.TableName = "dtDenominacionesRetiros"
                    ' The denomination table is bound first; the header parameters follow,
                    ' matching the order used for the other two layouts.
                    infoRetiro.SetDataSource(dt)
                    infoRetiro.SetParameterValue("nombreSucursal", nombre)
                    infoRetiro.SetParameterValue("fecha", FECHA)
                    infoRetiro.SetParameterValue("tipoventa", tipoventaParameter)
                    infoRetiro.SetParameterValue("cantidad", cantidad)
                    infoRetiro.SetParameterValue("cantidad_letra", cantidad_letra)
                    infoRetiro.SetParameterValue("cajero", cajero)
                    infoRetiro.SetParameterValue("supervisor", supervisor)
                    infoRetiro.SetParameterValue("hora", hora)

                    infoRetiro.SetParameterValue("folio", ID_retiro)
                    infoRetiro.SetParameterValue("numeroticket", NumeroRetiro)
                    infoRetiro.SetParameterValue("clave", clave)
                    ' Prints one copy of all pages; no COPIA variant is produced for this layout.
                    infoRetiro.PrintToPrinter(1, False, 0, 0)
                    infoRetiro.Refresh()
                    infoRetiro.Dispose()
                    ticket.Dispose()
                    infoRetiro.Close()
            End Select
        Catch ex As Exception
            ' The message is logged with the class and method names and the exception is not
            ' rethrown. A failure after the first thermal print leaves only the original ticket
            ' printed, and the caller continues as if printing succeeded.
            cnx.Log(ex.Message, "classVenta", "ImprimirTicketRetiro")
        End Try
    End Sub

End Class
