Imports MySql.Data.MySqlClient
Public Class FormCajaArqueo
    ''' <summary>
    ''' Shared by every method of the form: it writes the audit entry, runs the permission check and
    ''' the cash query, and closes the connection after the reader is read.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim perfil As New ClassPerfiles

    Private Sub ToolStripSalir_Click(sender As Object, e As EventArgs) Handles ToolStripSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form the same way the exit button does.
    ''' </summary>
    Private Sub FormCajaArqueo_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The count runs as soon as the form is first displayed; the generate button runs it again on
    ''' demand.
    ''' </summary>
    Private Sub FormCajaArqueo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        realizarArqueo()
    End Sub
    ''' <summary>
    ''' The order is audit, window permissions, clearing the fields, the administrative-user check,
    ''' then the cash query; fields left without a value keep what limpiar set.
    ''' </summary>
    Private Sub realizarArqueo()

        Dim val As Boolean = False
        Try
            cnx.auditoriaSystem(Me.Name, "PUNTO DE VENTA", "CONSULTA ARQUEO DE CAJA DEL DÍA " & CStr(fecha))
            perfil.PermisosVentana(Me)
            limpiar()
            ' The check is true only when the current user belongs to the user's branch and has
            ' the first active user type marked administrative; any other user gets only the
            ' message below.
            val = cnx.devolverRegistro(Me.Name, "select * from usuario where id_usuario='" & CStr(IDUsuario) & "' " & _
                                       " and id_sucursal='" & CStr(IDUsuarioSuc) & "' and  id_tipousuario=(select id_tipousuario from tipousuario where administrativo=1 and status=1 limit 0,1);")
            If val = True Then
                Dim da2 As MySqlDataReader = cnx.consulta(" select     @Mostrador := ifnull((select " & _
                                                          " sum(if(vdp.status=1 ,vdp.importereal, 0)) as TOTAL from venta v  inner join ventadetallepago vdp on " & _
                                                          "(v.id_venta=vdp.id_venta and v.id_sucursal=vdp.id_ventasucursal)  where date(v.fechaalta)= date(c.fechaalta)  " & _
                                                          "and v.id_tipoventa = (select id_tipoventa from tipoventa where mostrador =1 and status=1 ) " & _
                                                          " AND vdp.ID_TIPOPAGOVENTA=1   and v.TODOPAGADO=0 and v.id_sucursal=c.id_sucursal and " & _
                                                          "v.status=1),0) as MOSTRADOR,  @ticketM := (select " & _
                                                          " count(id_venta) as TICKETM from venta   " & _
                                                          " where date(fechaalta)= date(c.fechaalta) and " & _
                                                          " id_tipoventa = (select id_tipoventa from tipoventa where mostrador =1 and status=1)   " & _
                                                          "AND TODOPAGADO=0 and id_sucursal=c.id_sucursal) as TICKETMOSTRADOR,   @Consumo := ifnull((select " & _
                                                          "sum(if(vdp.status=1 ,vdp.importereal, 0)) as TOTAL from venta v  inner join ventadetallepago vdp on " & _
                                                          "(v.id_venta=vdp.id_venta and v.id_sucursal=vdp.id_ventasucursal)  where date(v.fechaalta)= date(c.fechaalta)  " & _
                                                          "and v.id_tipoventa = (select id_tipoventa from tipoventa where consumo =1 and status=1) " & _
                                                          " AND vdp.ID_TIPOPAGOVENTA=1" & _
                                                          "   and v.TODOPAGADO=0 and v.id_sucursal=c.id_sucursal and" & _
                                                          " v.status=1),0) as CONSUMO,   @ticketConsumo := (select " & _
                                                          " count(id_venta) as TICKETC  from venta " & _
                                                           "  where date(fechaalta)= date(c.fechaalta)  and " & _
                                                          "id_tipoventa = (select id_tipoventa from tipoventa where consumo =1 and status=1)" & _
                                                          "   and TODOPAGADO=0 and id_sucursal=c.id_sucursal) as  TICKETCONSUMO,  " & _
                                                          "@totalTickets := truncate(if(@ticketM is null,0,@ticketM),2) + truncate(if(@TicketConsumo is null,0,@ticketConsumo),2) as TotalTickets,   " & _
                                                          "@totalVenta := truncate(if(@Mostrador is null,0,@Mostrador),2) + truncate(if(@Consumo is null,0,@Consumo),2) as TotalVenta, " & _
                                                          "  (select sum(cantidad) from cajamovimiento where id_sucursal=c.id_sucursal and id_caja=c.id_caja and" & _
                                                          " date(fechaalta)=date(c.fechaalta)  and status=1 and id_tipoventa in (1,8) and id_tipomovimientocaja in (1,5)) as retiros" & _
                                                          "  from caja c where c.id_sucursal ='" & CStr(IDSucursal) & "' and  date(c.fechaalta)='" & funciones.ConvertirFechaaMysql(CStr(fecha)) & " ' and c.status=1;")
                ' Only the first row is read; with no cash register that day, every field keeps
                ' the values from limpiar.
                If da2.HasRows Then
                    da2.Read()
                    ' A NULL column is shown as zero, so a missing count or sum never leaves a
                    ' field blank.
                    If da2.GetValue(1) IsNot System.DBNull.Value Then
                        lbTickets.Text = CStr(da2.GetValue(1))
                    Else
                        lbTickets.Text = "0"
                    End If
                    If da2.GetValue(3) IsNot System.DBNull.Value Then
                        lbTicketsConsumo.Text = CStr(da2.GetValue(3))
                    Else
                        lbTicketsConsumo.Text = "0"
                    End If

                    If da2.GetValue(0) IsNot System.DBNull.Value Then
                        ' Amounts get thousands separators and two decimals, for example 1234.5 is
                        ' shown as 1,234.50.
                        txtTotal.Text = Format(da2.GetValue(0), "#,##0.00")
                    Else
                        txtTotal.Text = "0.00"
                    End If
                    If da2.GetValue(2) IsNot System.DBNull.Value Then
                        txtTotalConsumos.Text = Format(da2.GetValue(2), "#,##0.00")
                    Else
                        txtTotalConsumos.Text = "0.00"
                    End If
                    ' Column 5 is the sales total; column 4, the ticket total, is not displayed.
                    If da2.GetValue(5) IsNot System.DBNull.Value Then
                        txtTotaltotal.Text = Format(da2.GetValue(5), "#,##0.00")
                    Else
                        txtTotaltotal.Text = "0.00"
                    End If

                    If da2.GetValue(6) IsNot System.DBNull.Value Then
                        txtTotalRetiros.Text = Format(da2.GetValue(6), "#,##0.00")
                    Else
                        txtTotalRetiros.Text = "0.00"
                    End If
                End If

                ' Cash in the register is the counter amount minus withdrawals, read back from the
                ' formatted text, and consumption sales are not counted. For example, 1,250.00 and
                ' 300.00 give 950.00. With no rows both fields hold 0, which gives 0.00.
                txtTotalEnCaja.Text = Format(CDec(txtTotal.Text) - CDec(txtTotalRetiros.Text), "#,##0.00")
                ' The reader is closed before the connection is released.
                da2.Close()
                cnx.Desconecta()
            Else
                ShowMessage.ShowMsg("EL USUARIO NO TIENE PERMISO DE VER LA INFORMACIÓN DE CAJA", ShowMsgImage.Critical)
            End If
        Catch ex As Exception
            ' Errors are only logged, always under the Shown handler's name, even when the
            ' generate button started the count.
            cnx.Log(ex.Message, Me.Name, "FormCajaArqueo_Shown")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the ticket labels to blank and the amount fields to 0, and stamps the header with the
    ''' current date and time in MySQL format. txtTotalEnCaja is not reset here.
    ''' </summary>
    Sub limpiar()
        lbTickets.Text = ""
        lbTicketsConsumo.Text = ""
        lbFecha.Text = funciones.ConvertirFechaHoraaMysql(CStr(fechaHora))
        txtTotal.Text = 0
        txtTotalConsumos.Text = 0
        txtTotaltotal.Text = 0
        txtTotalRetiros.Text = 0
    End Sub

    ''' <summary>
    ''' The three amount boxes pass each keystroke to funciones.TAB.
    ''' </summary>
    Private Sub txtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotal.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtTotalConsumos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalConsumos.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtTotaltotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotaltotal.KeyPress
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Repeats the whole count, including a new audit entry and a new permission check.
    ''' </summary>
    Private Sub TSGenerar_Click(sender As Object, e As EventArgs) Handles TSGenerar.Click
        realizarArqueo()
    End Sub
End Class
