' Shows the lines of one sale in gridDetalles and, when opened for a customer, that customer's
' contact data in txtObservacion. consultaDetallesVenta reads the sale id from lbIdVenta and loads
' today's active detail rows into VentaTableSub. It then copies each row into VentaTable, followed
' by that detail's sub-item rows, and binds the grid. datosCliente fills the customer text and
' hands grid loading to the ClassVenta instance. Both paths share cnx, closing each reader and
' disconnecting before the next query.
Imports MySql.Data.MySqlClient
Public Class FormDetallesVentas
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    Public VentaTable As New DataTable("Venta")
    Public VentaTableSub As New DataTable("VentaSub")
    ''' <summary>
    ''' Starts as the form's creation time; consultaDetallesVenta overwrites it with the fechaalta
    ''' of every row it reads, so the last row read wins.
    ''' </summary>
    Dim horaVenta As DateTime = Now

    ''' <summary>
    ''' Has no Handles clause; it is reached through the Escape key handler.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sub-item rows are added with Nothing for CANTIDAD, which the DataTable stores as DBNull,
    ''' whose ToString is "". Those rows turn light blue, while main detail rows with a quantity
    ''' such as 2 turn light goldenrod yellow.
    ''' </summary>
    Sub colorearGrid()
        For Each row In gridDetalles.Rows
            If (row.Cells("Cantidad").value.ToString = "") Then
                row.DefaultCellStyle.BackColor = Color.LightBlue
            Else
                row.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rows.Add elsewhere fills these columns by position, so their order (ID_DETALLE, CANTIDAD,
    ''' CANTIDAD_EXTRA, ID_ARTICULO, ARTICULO, OBSERVACION) must stay as declared.
    ''' </summary>
    Sub CrearDataTableVenta()
        Try
            ' Checking for an existing column lets the method run more than once without adding
            ' duplicate columns, which would throw.
            If Not VentaTable.Columns.Contains("ID_ARTICULO") Then
                With VentaTable
                    .Columns.Add("ID_DETALLE", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Int32"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                End With
            End If


            If Not VentaTableSub.Columns.Contains("ID_ARTICULO") Then
                With VentaTableSub
                    .Columns.Add("ID_DETALLE", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Int32"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                End With
            End If
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "CrearDataTableVenta()")
        End Try


    End Sub


    Sub consultaDetallesVenta()
        Try
            Dim idDetalle As Integer
            Dim consultaVentaSub As MySqlDataReader
            ' The columns must exist before any Rows.Add below.
            CrearDataTableVenta()

            ' A blank sale id skips all queries and leaves the grid as it is.
            If Trim(lbIdVenta.Text) <> "" Then

                ' The name comes from the active promotion when the line has id_promocion,
                ' otherwise from the article. Only active lines created today for this branch are
                ' returned.
                consultaVentaSub = cnx.consulta(" SELECT vd.ID_VENTADETALLE, vd.cantidad, vd.id_articulo, case " &
                                                " when vd.id_promocion is null then a.nombre " &
                                                " else (select nombre from promocion where id_promocion=vd.id_promocion and status=1) " &
                                                " end as nombre, " &
                                                " vd.observacion, v.fechaalta " &
                                                " FROM ventadetalle vd " &
                                                " inner join venta v on (v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal) " &
                                                " inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " &
                                                " where vd.ID_VENTA ='" & MySqlHelper.EscapeString(Trim(lbIdVenta.Text)) & "' AND vd.STATUS = 1  AND vd.id_sucursal='" & IDSucursal & "'  AND date(vd.fechaalta) = curdate();")

                If consultaVentaSub.HasRows Then
                    While consultaVentaSub.Read
                        ' A main line keeps its quantity in CANTIDAD and leaves CANTIDAD_EXTRA
                        ' empty.
                        VentaTableSub.Rows.Add(consultaVentaSub.GetValue(0), consultaVentaSub.GetValue(1), Nothing, consultaVentaSub.GetValue(2), consultaVentaSub.GetValue(3), consultaVentaSub.GetValue(4))
                        horaVenta = Convert.ToDateTime(consultaVentaSub.GetValue(5))
                    End While
                End If
                ' The first reader is closed and the connection dropped here because each loop
                ' pass below opens a new reader through cnx.
                consultaVentaSub.Close()
                cnx.Desconecta()


                ' Each detail row is written followed by its own sub-items, so the grid shows
                ' every parent directly above its children.
                For Each drow As DataRow In VentaTableSub.Rows
                    idDetalle = drow(0)
                    VentaTable.Rows.Add(drow(0), drow(1), drow(2), drow(3), drow(4), drow(5))

                    Dim detalleComp As MySqlDataReader = cnx.consulta("select vds.id_ventadetalle, vds.cantidad, vds.id_articulo, a.nombre, vds.observacion " &
                                                                      " from ventadetallesub vds " &
                                                                      " inner join articulo a on (a.id_articulo = vds.id_articulo) " &
                                                                      " where vds.id_ventadetalle='" & idDetalle & "' and vds.id_sucursal='" & IDSucursal & "' and vds.status=1;")
                    If detalleComp.HasRows Then
                        While detalleComp.Read
                            ' A sub-item row reuses the parent's id_ventadetalle as ID_DETALLE.
                            ' Its quantity goes into CANTIDAD_EXTRA, and CANTIDAD stays empty,
                            ' which is what colorearGrid tests.
                            VentaTable.Rows.Add(detalleComp.GetValue(0), Nothing, detalleComp.GetValue(1), detalleComp.GetValue(2), detalleComp.GetValue(3), detalleComp.GetValue(4))
                        End While
                    End If
                    detalleComp.Close()
                    cnx.Desconecta()

                Next

                gridDetalles.DataSource = VentaTable
                colorearGrid()
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "consultaDetallesVenta()")
        End Try
    End Sub

    Sub FormArmadoPedidoDetalles_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnSalir_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Both arguments must be non-blank after trimming, or only the final recoloring runs.
    ''' </summary>
    Sub datosCliente(id_venta As String, id_suc As String)

        Dim leeCliente As MySqlDataReader
        Dim observacion As String = ""
        Try
            If Trim(id_venta).Length > 0 And
               Trim(id_suc).Length > 0 Then

                ' Reads from ventatmp, limited to one row from today. The customer name falls back
                ' to alias_cliente when the sale has no ID_CLIENTE. The left joins keep the row
                ' even without a registered customer.
                leeCliente = cnx.consulta(" SELECT  v.observacion, IF(v.ID_CLIENTE is null,v.alias_cliente,concat(c.nombre,' ',ifnull(c.apellido,''))) as cliente, " &
                                          " concat(te.telefono,' ',if(c.extension = '','',concat('Ext. ',c.extension,' '))) as telefono, " &
                                          " concat('DOMICILIO: ',c.calle,' ',c.numero,' ',upper(co.nombre),' ',if(c.detalles = '' or c.detalles is null,'',concat('  REFERENCIAS: ',c.detalles))) as datos " &
                                          " FROM ventatmp v  " &
                                          "  left join cliente c on (c.id_cliente=v.id_cliente and c.id_sucursal=v.id_clientesucursal) " &
                                          " left join telefono te on (te.id_telefono = c.id_telefono and te.id_sucursal = c.id_telefonosucursal) " &
                                          " left join colonia co on (co.id_colonia = c.id_colonia and co.ID_SUCURSal = c.ID_COLONIASUCURSAL) " &
                                          " where v.id_sucursal='" & MySqlHelper.EscapeString(id_suc) & "' and v.id_venta='" & MySqlHelper.EscapeString(id_venta) & "'  and date(v.fechaalta)=curdate() limit 1;")

                If leeCliente.HasRows Then
                    While leeCliente.Read
                        ' Builds the text as telephone, name and address, each on its own line.
                        txtObservacion.Text = "DATOS DEL CLIENTE: " & Chr(13) & Chr(10) & leeCliente.GetValue(2) & Chr(13) & Chr(10) & leeCliente.GetValue(1) & Chr(13) & Chr(10) & leeCliente.GetValue(3)

                        ' The sale's observation is appended only when it is non-blank after
                        ' trimming.
                        If Trim(leeCliente.GetValue(0).ToString).Length > 0 Then
                            txtObservacion.Text = (txtObservacion.Text & Chr(13) & Chr(10) & "OBSERVACIÓN DE LA VENTA:") & leeCliente.GetValue(0)
                        End If

                    End While
                End If
                leeCliente.Close()
                cnx.Desconecta()

                With ventas
                    ' Pads the id to eight digits, so "123" is shown as "00000123".
                    lbIdVenta.Text = id_venta.PadLeft(8, "0"c)

                    .CrearDataTableVenta()

                    .BuscarVentaPendienteConsulta(id_venta, id_suc, gridDetalles, True)

                    .colorearGrid("Cantidad", gridDetalles)
                End With
                gridDetalles.Focus()
            End If
            ' Runs after ClassVenta's own coloring and sets every row's back color by this form's
            ' rule.
            colorearGrid()
        Catch ex As Exception
            cnx.Desconecta()
            ' The arguments are included in the logged method name so the failing sale can be
            ' identified.
            cnx.Log(ex.Message, Me.Name, "datosCliente(" & id_venta & ", " & id_suc & ")")
        End Try
    End Sub

    Private Sub FormDetallesVentas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        gridDetalles.Focus()
    End Sub

    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
