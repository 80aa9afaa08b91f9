' Builds an HTML email body that lists one branch's sent orders for a single date. A header query
' picks active, sent orders whose registration date matches fechaPedido and whose id_sucursal is
' IDSucursal. For each of those orders a second query fetches its article lines, and both results
' fill one table per order under a single heading. A fixed message comes back when no order
' matched, and an empty string when any step throws, so callers can tell the three outcomes apart
' by the content.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class ClassInventario


    Function strPedidoSucursalCorreo(ByVal fechaPedido As String) As String

        Dim strCorreo As String = ""
        Dim strFila As String = ""
        Dim reader As MySqlDataReader
        Dim dt As New DataTable
        Try
            ' The fourth column becomes the label after FOLIO: extra=1 gives "FOLIO (EXTRA):",
            ' extra=2 gives "FOLIO (PREVIO):", and any other value gives "FOLIO:". The date is
            ' converted to MySQL form and escaped, and Nothing becomes an empty string.
            dt = cnx.DataTable("select p.id_pedidosucursal,p.fechaalta,s.nombre,if(p.extra=1,' (EXTRA):',if(p.extra=2,' (PREVIO):',':')) as extra from pedidosucursal p inner join sucursal s on (s.id_sucursal=p.id_sucursalpedido) where date(p.fechaalta)='" + MySqlHelper.EscapeString(If(funciones.ConvertirFechaaMysql(fechaPedido), "")) + "' and p.status=1 and p.enviado=1 and p.id_sucursal='" & IDSucursal & "';")
            If dt.Rows.Count > 0 Then
                ' The heading shows fechaPedido as received, not the converted date used in the
                ' filter.
                strCorreo &= "<h1 style=""text-align: center; font-weight:bold;"">Pedidos del d&iacute;a " & fechaPedido & " </h1> "
                For Each row As Object In dt.Rows
                    strFila = ""
                    strCorreo &= "<table align=""center"" cellpadding=""5"" style=""font-size:12px; border-collapse: collapse; border:0px solid black;""> " _
                                & "<tr style=""background-color:#039; color:#FFF; text-transform:uppercase;  text-align:center; font-weight:bold; ""> " _
                                & "<td style=""text-align:right"">FOLIO " & row(3) & "</td> " _
                                & "<td colspan=""3"">" & row(0) & "</td> " _
                                & "</tr> " _
                                & "<tr style=""background-color:#039; color:#FFF; text-transform:uppercase;  text-align:center; font-weight:bold;""> " _
                                & "<td style=""text-align:right"">FECHA:</td> " _
                                & "<td colspan=""3"">" & row(1) & "</td> " _
                                & "</tr> " _
                                & "<tr style=""background-color:#039; color:#FFF; text-transform:uppercase;  text-align:center; font-weight:bold;""> " _
                                & "<td style=""text-align:right"">&Aacute;REA:</td> " _
                                & "<td colspan=""3"">" & row(2) & "</td> " _
                                & "</tr> " _
                                & "<tr style=""background-color: #CCC; color:#000; text-transform:uppercase;  text-align:center; font-weight:bold;""> " _
                                & "<td>ART&Iacute;CULO</td> " _
                                & "<td>PEDIDO</td> " _
                                & "<td>UNIDAD/RANGO</td> " _
                                & "<td>TOTAL</td> " _
                                & "</tr>"

                    ' numFila restarts at 1 for each order, so every table's first detail row is
                    ' light blue and the second yellow.
                    Dim numFila As Integer = 1

                    ' Whole amounts lose their decimals, and other amounts are cut, not rounded,
                    ' to three places: 2.000 shows as 2 and 1.23456 as 1.234. Only active lines
                    ' with a positive quantity are listed.
                    reader = cnx.consulta("select a.nombre,if(mod(ifnull(pd.cantidad,0),1)=0,truncate(pd.cantidad,0),truncate(pd.cantidad,3)) as cantidad, pd.unidad,if(mod(ifnull(pd.total,0),1)=0,truncate(pd.total,0),truncate(pd.total,3)) as total from pedidosucursal p " _
                                          & " inner join pedidosucursaldetalle pd on (pd.id_pedidosucursal=p.id_pedidosucursal and pd.id_pedidosucursalsucursal=p.id_sucursal)" _
                                          & " inner join articulo a on (a.id_articulo = pd.id_articulo)" _
                                          & " inner join sucursal s on (s.id_sucursal=p.id_sucursalpedido)" _
                                          & " where p.id_sucursal ='" & IDSucursal & "' And p.status = 1 And pd.status = 1 And p.enviado = 1 " _
                                          & "and pd.cantidad>0 and p.id_pedidosucursal='" & MySqlHelper.EscapeString(Convert.ToString(row(0))) & "';")

                    If reader.HasRows Then
                        While reader.Read

                            If numFila Mod 2 = 0 Then
                                strFila &= "<tr style=""background-color:#FFC"">"

                            Else

                                strFila &= "<tr style=""background-color:#D2F3F9"">"

                            End If
                            strFila &= "<td>" & reader.GetValue(0) & "</td>" _
                                      & "<td>" & reader.GetValue(1) & "</td>" _
                                       & "<td>" & reader.GetValue(2) & "</td>" _
                                        & "<td>" & reader.GetValue(3) & "</td>" _
                                        & "</tr>"
                            numFila += 1
                        End While


                    End If
                    ' The connection and the reader are released on every pass, before the next
                    ' order's query runs.
                    cnx.Desconecta()
                    reader.Close()
                    ' An order with no qualifying lines still gets its header rows, with an empty
                    ' body.
                    strCorreo &= strFila & "</table><br>"
                Next
            Else


                Return "NO SE REALIZ&Oacute; PEDIDO EN LA SUCURSAL."

            End If
        Catch ex As Exception
            ' Any database or conversion error yields an empty string instead of a partial body.
            Return ""
        End Try
        Return strCorreo
    End Function


End Class
