''' <summary>
''' Builds a time report for IDSucursal and one sale type over a date range, sorting completed
''' orders into consecutive minute bands whose width is typed in txtMinutos. When the form is shown
''' it resets its fields and fills the sale-type combo. The search button then runs MostrarReporte.
''' That method counts all and still-pending orders, queries one band per loop pass, adds each
''' result as a grid row and ends with a row for pending orders. All database work goes through cnx,
''' and Desconecta is called after each band's reader is closed.
''' </summary>
Public Class FormReporteTiempo
    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones


    Private Sub FormReporteTiempo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Inputs and grid are reset every time the form is shown, so a reopened form starts
        ' without the previous report.
        txtMinutos.Text = ""
        txtTotal.Text = ""
        DataGridTiempo.Rows.Clear()
        LlenarCombo()
    End Sub

    Private Sub LlenarCombo()
        Try
            ' Only active sale types not flagged cortesia or consumo are offered; the combo
            ' displays TIPO, and its SelectedValue is the ID_TIPOVENTA that MostrarReporte reads.
            cnx.LlenarCombo("select * from tipoventa where status=1 and cortesia=0 and consumo=0;", ComboTipoVenta, "TIPO", "ID_TIPOVENTA")

        Catch emysql As MySql.Data.MySqlClient.MySqlException
            ' Failures here are only logged, with no message shown to the user.
            cnx.Log(emysql.Message, Name, "LlenarCombo")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "LlenarCombo")
        End Try
    End Sub

    Private Sub MostrarReporte()
        Dim id_tipoventa As Integer
        Dim fechaInicio As String
        Dim fechaFin As String
        Dim UnMinuto As Decimal = 0
        Dim Minutos As Decimal = 0
        Dim MinutosA As Decimal = 0
        Dim Rengo1 As String = ""
        Dim Rengo2 As String = ""
        Dim Rengo3 As String = ""
        Dim rengo5 As String = ""

        Dim contador As Integer
        Dim registros As MySql.Data.MySqlClient.MySqlDataReader
        Dim tickets As String
        Dim Pendientes As String

        Try
            DataGridTiempo.Rows.Clear()
            ' Both dates are later padded with 00:00:00 and 23:59:59, so the range covers whole
            ' days, both ends included.
            fechaInicio = funciones.ConvertirFechaaMysql(DateTimeInicio.Text)
            fechaFin = funciones.ConvertirFechaaMysql(DateTimeFin.Text)

            If Trim(txtMinutos.Text.Length) > 0 Then

                id_tipoventa = ComboTipoVenta.SelectedValue
                ' Minutos holds the upper bound of the current band and starts at the band width;
                ' text that is not numeric throws here and is handled by the generic Catch.
                Minutos = Trim(txtMinutos.Text)

                ' tickets counts every active order of this sale type for IDSucursal in the range;
                ' it is a String that VB converts when it is subtracted and divided below.
                tickets = cnx.DevolverCAMPO(Me.Name, " select count(*)  from tiempo t2  inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = " & IDSucursal & "   and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between '" & fechaInicio & " 00:00:00' AND '" & fechaFin & " 23:59:59'   AND V2.STATUS=1  ")
                ' An order counts as pending if it is unfinished: for a type with DOMICILIO=1 that
                ' means HORAVUELTA is null, otherwise HORAPAQUETE is null.
                If cnx.devolverRegistro(Me.Name, "SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " AND DOMICILIO=1;") Then
                    Pendientes = cnx.DevolverCAMPO(Me.Name, " select count(*)  from tiempo t2  inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = " & IDSucursal & "   and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between '" & fechaInicio & " 00:00:00' AND '" & fechaFin & " 23:59:59'  AND V2.STATUS=1 and HORAVUELTA IS NULL")
                Else
                    Pendientes = 0
                    Pendientes = cnx.DevolverCAMPO(Me.Name, " select count(*)  from tiempo t2  inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = " & IDSucursal & "   and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between '" & fechaInicio & " 00:00:00' AND '" & fechaFin & " 23:59:59'   AND V2.STATUS=1 and HORAPAQUETE IS NULL  ")
                End If
                txtTotal.Text = tickets
                ' Only completed orders are split into bands; for example, tickets 50 and
                ' Pendientes 5 give a total of 45.
                Dim total As Integer = (tickets - Pendientes)
                ' The loop ends once UnMinuto reaches the completed-order count. Each pass advances
                ' by the band's TOTAL count, the loop's own step of one standing in for one of
                ' them, so a band with no orders still moves the loop forward.
                For UnMinuto = UnMinuto To total - 1
                    ' The first band has no lower bound; later bands add filters requiring each
                    ' stage time to exceed MinutosA, the previous band's upper bound.
                    If MinutosA = 0 Then
                        Rengo1 = ""
                        Rengo2 = ""
                        Rengo3 = ""
                        rengo5 = ""
                    Else
                        Rengo1 = " AND V2.STATUS=1 and time_to_sec(TIMEDIFF(HORAPAQUETE,HORAVENTA)) /60 > " & MinutosA & " "
                        Rengo2 = " AND V2.STATUS=1 and time_to_sec(TIMEDIFF(HORASALIDA,HORAPAQUETE)) /60 > " & MinutosA & ""
                        Rengo3 = " AND V2.STATUS=1 and time_to_sec(TIMEDIFF(HORAVUELTA,HORASALIDA)) /60 > " & MinutosA & " "
                        ' rengo5 sets the lower bound for the TOTAL column, measured from
                        ' HORAVENTA to HORAPAQUETE when the type is the MOSTRADOR one and to
                        ' HORAVUELTA otherwise; TOTAL therefore covers [MinutosA, Minutos), while
                        ' DIF1-3 cover (MinutosA, Minutos].
                        rengo5 = " and time_to_sec(TIMEDIFF(if((SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE MOSTRADOR=1 AND STATUS=1 LIMIT 1) = " & id_tipoventa & " , HORAPAQUETE,HORAVUELTA), HORAVENTA)) /60  >= " & MinutosA & " "
                    End If
                    ' Returns one row for IDSucursal when that sucursal has venta=1 and status=1.
                    ' The columns are TICKETS, a band label, DIF1-3 counts for the three stage
                    ' times each with its percentage of TICKETS to four decimals, then TOTAL and
                    ' TOTALPOR, in the order of the ten grid columns.
                    registros = cnx.consulta(" select   @tickets := (select count(*)  from tiempo t2  inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where(t2.id_sucursal = s.id_sucursal)  and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between DATE('" & fechaInicio & " 00:00:00') AND '" & fechaFin & " 23:59:59'  AND V2.STATUS=1 ) AS TICKETS,    '" & Minutos & " MIN' AS MINUTOS,   @T1 := (select  count(*)  from tiempo t2   inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = s.id_sucursal   and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between DATE('" & fechaInicio & " 00:00:00') AND '" & fechaFin & " 23:59:59' " & Rengo1 & " and time_to_sec(TIMEDIFF(HORAPAQUETE,HORAVENTA)) /60 <= " & Minutos & " AND V2.STATUS=1) AS 'DIF1',   FORMAT(@t1 * 100 / @tickets ,4) as 'DIF1POR',   @T2 := (select  count(*)   from tiempo t2   inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = s.id_sucursal   and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between DATE('" & fechaInicio & " 00:00:00') AND '" & fechaFin & " 23:59:59' " & Rengo2 & " and time_to_sec(TIMEDIFF(HORASALIDA,HORAPAQUETE)) /60 <= " & Minutos & " AND V2.STATUS=1) as 'DIF2',   FORMAT(@t2 * 100 / @tickets ,4) as 'DIF2POR',   @T3 := (select  count(*)  from tiempo t2   inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where t2.id_sucursal = s.id_sucursal  and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between DATE('" & fechaInicio & " 00:00:00') AND '" & fechaFin & " 23:59:59' " & Rengo3 & " and time_to_sec(TIMEDIFF(HORAVUELTA,HORASALIDA)) /60 <= " & Minutos & " AND V2.STATUS=1) as 'DIF3',    FORMAT(@t3 * 100 / @tickets ,4) as 'DIF3POR',   @TOTAL := (select  count(*)  from tiempo t2   inner join venta v2 on (v2.id_venta=t2.id_venta and v2.ID_SUCURSAL = t2.id_sucursal)  where  t2.id_sucursal = s.id_sucursal  and v2.ID_TIPOVENTA=(select ID_TIPOVENTA FROM TIPOVENTA WHERE ID_TIPOVENTA=" & id_tipoventa & " and status=1 limit 1)  AND V2.FECHAALTA between DATE('" & fechaInicio & " 00:00:00') AND '" & fechaFin & " 23:59:59'  AND V2.STATUS=1 " & rengo5 & " and time_to_sec(TIMEDIFF(if((SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE MOSTRADOR=1 AND STATUS=1 LIMIT 1) = " & id_tipoventa & " , HORAPAQUETE,HORAVUELTA), HORAVENTA)) /60  < " & Minutos & ") AS 'TOTAL',   FORMAT(@TOTAL * 100 / @tickets ,4) as 'TOTALPOR'   from sucursal s where s.venta = 1 and s.status = 1 and id_sucursal=" & IDSucursal & " ;  ")
                    If registros.HasRows Then
                        While registros.Read
                            ' Column 8 is TOTAL, the band's completed orders, which drives how far
                            ' the loop advances.
                            contador = registros.GetValue(8)
                            DataGridTiempo.Rows.Add(registros.GetValue(0), registros.GetValue(1), registros.GetValue(2), registros.GetValue(3), registros.GetValue(4), registros.GetValue(5), registros.GetValue(6), registros.GetValue(7), registros.GetValue(8), registros.GetValue(9))
                        End While
                        ' Trace with width 10 and total 45: band 0-10 returns 20, so UnMinuto goes
                        ' from 0 to 19 and Next makes it 20; band 10-20 returns 15, giving 34 then
                        ' 35; band 20-30 returns 10, giving 44 then 45, which ends the loop.
                        UnMinuto = UnMinuto + Math.Max(contador - 1, 0)
                        MinutosA = Minutos
                        ' The width is re-read from the textbox on each pass, so every band is the
                        ' same width; if the query returns no row, these bounds stay unchanged and
                        ' only the loop step advances.
                        Minutos = Minutos + CDec(Trim(txtMinutos.Text))
                    End If
                    ' The reader is closed and cnx disconnected on every pass, before the next
                    ' band's cnx.consulta runs.
                    registros.Close()
                    cnx.Desconecta()
                Next
                If CInt(Pendientes) > 0 Then
                    ' Pending orders go in one last row labelled S/R, with their count in the
                    ' TOTAL column and their share of tickets as the percentage; for example, 5 of
                    ' 50 shows 10.
                    DataGridTiempo.Rows.Add(tickets, "S/R", 0, 0, 0, 0, 0, 0, Pendientes, ((Pendientes * 100) / tickets))


                End If
            Else
                ' The grid has already been cleared by this point, so an empty minutes box leaves
                ' it blank.
                ShowMessage.ShowMsg("FAVOR DE ESPECIFICAR LOS MINUTOS DE BÚSQUEDA, POR FAVOR", ShowMsgImage.Alert)
            End If

        Catch emysql As MySql.Data.MySqlClient.MySqlException

            ' Both catches log under this form's Name and show the same generic message; rows
            ' added before the failure remain in the grid.
            cnx.Log(emysql.Message, Name, "MostrarReporte()")
            ShowMessage.ShowMsg("NO SE PUDO GENERAR EL REPORTE", ShowMsgImage.Alert)
        Catch ex As Exception

            cnx.Log(ex.Message, Name, "MostrarReporte()")
            ShowMessage.ShowMsg("NO SE PUDO GENERAR EL REPORTE", ShowMsgImage.Alert)
        End Try
    End Sub

    Private Sub txtRango_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinutos.KeyPress
        ' Both helpers receive the KeyPressEventArgs, so either one can act on the keystroke
        ' before it reaches txtMinutos.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtMinutos.Text, e, True)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        MostrarReporte()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()


    End Sub


    Private Sub FormReporteTiempo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit menu handler, so both ways of leaving close the form the same
            ' way.
            TSSalir_Click(sender, e)


        End If
    End Sub

End Class
