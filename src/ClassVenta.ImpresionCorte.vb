Imports MySql.Data.MySqlClient
Partial Public Class ClassVenta

#Region "Impresiones"
    ''' <summary>
    ''' Prints the closing ticket for one register, branch and date. Nothing is thrown to the
    ''' caller: any failure is logged and nothing is printed. fechaCorte is compared with DATE(...)
    ''' in SQL, so it has to be in yyyy-mm-dd form.
    ''' </summary>
    Public Sub ImprimirTicketCorte(ByVal ultimoRetiro As Decimal, ByVal fechaCorte As String, ByVal IDCaja As String, ByVal IDCajaSucursal As String)
        ' Each ParameterDiscreteValue carries one value to a report parameter. If the query finds
        ' no row, the values stay unset but are still passed to the report.
        Dim paramNombreSucursal As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramFecha As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramHora As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramRetiro As New CrystalDecisions.Shared.ParameterDiscreteValue

        ' Cash and card amounts come in pairs, with the card one suffixed TC. Each pair is filled
        ' from two columns of the same row and bound to two report parameters.
        Dim paramMostrador As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramMostradorTC As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTelefono As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTelefonoTC As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramConsumos As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramConsumosTC As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTodoPagados As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTodoPagadosTC As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim ParamCortesias As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTotalEfectivo As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTotalTC As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramTotal As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramCantidadLetra As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramRetiroM As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramRetiroR As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramcantidadletras2 As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramSupervisor As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramDiferenciaM As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramDiferenciaR As New CrystalDecisions.Shared.ParameterDiscreteValue

        ' Any exception from the query, the reader or the print job lands in the single Catch at
        ' the end.
        Try
            ' Public totals are reset first, so a call that finds no row, or fails, leaves them at
            ' zero rather than at the previous ticket's values.
            totalMostrador = 0
            ' These class fields keep the cash totals and differences after the call, so other
            ' code can read them once the ticket is printed.
            totalTelefono = 0
            DifMostrador = 0
            DifTelefono = 0
            totalEfectivoCorte = 0
            totalConsumos = 0
            totalTodosPagados = 0


            ' "TERMICA" in any letter case selects the thermal layout and any other value selects
            ' the standard one. The same test runs again before printing, and both tests have to
            ' pick the same report.
            If (tipoImpresora.ToUpper = "TERMICA") Then
                ' The report object picked here is the one whose parameters are set and printed
                ' further down.
                infoCorteT.Refresh()
            Else
                infoCorte.Refresh()
            End If

            ' These values go inside single quotes in the SQL text, so they are escaped first.
            ' Nothing is turned into an empty string before escaping.
            fechaCorte = MySqlHelper.EscapeString(If(fechaCorte, ""))
            ' Register and branch ids are compared as quoted strings in the WHERE clause, so they
            ' also go through the escaping.
            IDCaja = MySqlHelper.EscapeString(If(IDCaja, ""))
            IDCajaSucursal = MySqlHelper.EscapeString(If(IDCajaSucursal, ""))
            ' The query returns at most one row, from the register joined to its branch and to its
            ' authorizing user. Later columns reuse user variables set by earlier columns in the
            ' same select list, and the code reads every value by position: 0 name, 1 date, 2
            ' time, 3–7 cash by sale type, 8 cash total, 9–11 withdrawals, 12–15 card by sale
            ' type, 16 card total, 17 grand total, 18 supervisor, 19 expenses, 20–21 differences.
            ' Reordering or inserting a column shifts every parameter below it.
            Dim valoresCorte As MySqlDataReader = cnx.consulta("select s.nombre, date(c.fechaalta) as fecha, DATE_FORMAT(c.FECHACORTE, '%H:%i') as hora, @Mostrador := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0  and vdp.id_tipopagoventa=1),0) as mostrador, @Telefono := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0  and vdp.id_tipopagoventa=1),0) as telefono, @Cortesias := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.cortesia=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal  and vdp.id_tipopagoventa=1),0) as cortesias, @Consumos := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal  and vdp.id_tipopagoventa=1),0) as consumos, @Todopagado := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=1),0) as todopagado, @totalVentas := (ifnull(@Mostrador,0)+ifnull(@Telefono,0)+ifnull(@Cortesias,0)+ifnull(@Consumos,0)+ifnull(@Todopagado,0)) as totalVentas, @retiroM := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja=1) as retiroM, @retiroR := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =2 and id_tipomovimientocaja=1) as retiroR, @totalretiros := (if(@retiroM is null,0,@retiroM) + if(@retiroR is null,0,@retiroR)) as totalRetiros, @MostradorTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0  and vdp.id_tipopagoventa=2) as mostradortc, @TelefonoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0  and vdp.id_tipopagoventa=2) as telefonotc, @ConsumosTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal  and vdp.id_tipopagoventa=2) as consumos, @TodopagadoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaCorte & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=2) as todopagado, @totalVentasTC := (@MostradorTC+@TelefonoTC+@ConsumosTC+@TodopagadoTC) as totalVentasTC,  @totalFinal := if(@TotalVentas is null,0,@totalVentas) + if(@totalVentasTC is null,0,@totalVentasTC),  concat(if(u.nombre is null,'',u.nombre),' ',if(u.apellido is null,'',apellido)) as supervisor,  @gasto := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja=5),0) as gasto,  @diferenciaM := (@retiroM + @gasto) - @Mostrador as diferenciaM,  @diferenciaT := @retiroR - @Telefono as diferenciaR  from caja c inner join sucursal s on (c.id_sucursal = s.id_sucursal)  inner join usuario u on (u.id_usuario = c.id_autoriza and u.id_sucursal=c.id_autorizasucursal)  where c.id_caja ='" & IDCaja & "' and c.id_sucursal='" & IDCajaSucursal & "' and c.status=1 and c.corte=1  and date(c.fechaalta)='" & fechaCorte & "' limit 0,1;")
            ' If no register is cut (corte=1), or its authorizing user is not found through the
            ' inner join, Read returns no row. All parameters then stay unset and the totals stay
            ' at zero, but printing still goes ahead.
            valoresCorte.Read()
            ' HasRows is checked after Read. Every GetValue call below assumes Read has placed the
            ' reader on the single row.
            If (valoresCorte.HasRows) Then

                ' Column 2 is the cut time formatted as hours and minutes, for example 21:05.
                paramNombreSucursal.Value = valoresCorte.GetValue(0)
                paramFecha.Value = valoresCorte.GetValue(1)
                paramHora.Value = valoresCorte.GetValue(2)
                ' The last withdrawal amount comes from the caller, not from the query.
                paramRetiro.Value = ultimoRetiro

                ' CDec throws on DBNull, so each total that is stored on the class is checked
                ' first. The report parameter itself takes the raw value.
                paramMostrador.Value = valoresCorte.GetValue(3)
                ' Column 3 sums cash payment lines (payment type 1) of active counter sales that
                ' are not fully prepaid. The counter sale type is the first active tipoventa row
                ' flagged mostrador.
                If (valoresCorte.GetValue(3) IsNot DBNull.Value) Then
                    totalMostrador = CDec(valoresCorte.GetValue(3))
                Else
                    totalMostrador = 0
                End If
                paramTelefono.Value = valoresCorte.GetValue(4)
                ' Column 4 follows the same rule as column 3 for the sale type flagged domicilio.
                If (valoresCorte.GetValue(4) IsNot DBNull.Value) Then
                    totalTelefono = CDec(valoresCorte.GetValue(4))
                Else
                    totalTelefono = 0
                End If
                ParamCortesias.Value = valoresCorte.GetValue(5)
                paramConsumos.Value = valoresCorte.GetValue(6)
                If (valoresCorte.GetValue(6) IsNot DBNull.Value) Then
                    totalConsumos = CDec(valoresCorte.GetValue(6))
                Else
                    totalConsumos = 0
                End If
                paramTodoPagados.Value = valoresCorte.GetValue(7)
                If (valoresCorte.GetValue(7) IsNot DBNull.Value) Then
                    totalTodosPagados = CDec(valoresCorte.GetValue(7))
                Else
                    totalTodosPagados = 0
                End If
                ' Column 8 is the cash total over the five sale types. For example, counter 1000,
                ' phone 400, courtesy 0, staff meals 150 and prepaid 250 give 1800.
                paramTotalEfectivo.Value = valoresCorte.GetValue(8)
                ' Columns 9 and 10 sum active cash movements of type 1 for this register, split by
                ' id_tipoventa 1 and 2. They feed the two differences.
                paramRetiroM.Value = valoresCorte.GetValue(9)
                paramRetiroR.Value = valoresCorte.GetValue(10)
                ' Column 11 holds the withdrawals total (retiroM + retiroR), printed in words.
                paramcantidadletras2.Value = CantidadALetras(CStr(valoresCorte.GetValue(11)))
                ' Columns 12 to 15 repeat the cash filters with payment type 2 and no outer
                ' IFNULL. Each still returns 0.00 when no line matches.
                paramMostradorTC.Value = valoresCorte.GetValue(12)
                paramTelefonoTC.Value = valoresCorte.GetValue(13)
                ' Column 14 is the card total for staff meals, even though it shares the alias
                ' "consumos" with column 6.
                paramConsumosTC.Value = valoresCorte.GetValue(14)
                paramTodoPagadosTC.Value = valoresCorte.GetValue(15)
                ' Column 16 is the card total over counter, phone, staff meals and prepaid.
                ' Courtesies have no card column.
                paramTotalTC.Value = valoresCorte.GetValue(16)
                ' Column 17 has no alias and holds cash plus card. For example, 1800 cash and 700
                ' card give 2500.
                paramTotal.Value = valoresCorte.GetValue(17)
                ' CantidadALetras receives the grand total as a string, for example "2500.00".
                paramCantidadLetra.Value = CantidadALetras(CStr(valoresCorte.GetValue(17)))
                ' The supervisor is the authorizing user's first name and last name joined by a
                ' space. If the column comes back as DBNull, the ticket prints a blank signature
                ' caption instead.
                If (valoresCorte.GetValue(18) IsNot DBNull.Value) Then
                    paramSupervisor.Value = valoresCorte.GetValue(18)
                Else
                    paramSupervisor.Value = "NOMBRE Y FIRMA DEL SUPERVISOR"
                End If


                ' diferenciaM is counter withdrawals plus expenses (column 19, movement type 5,
                ' id_tipoventa 1) minus counter cash. For example, (800 + 150) - 1000 gives -50.
                paramDiferenciaM.Value = valoresCorte.GetValue(20)
                If (valoresCorte.GetValue(20) IsNot DBNull.Value) Then
                    DifMostrador = CDec(valoresCorte.GetValue(20))
                Else
                    DifMostrador = 0
                End If
                ' diferenciaR is phone withdrawals minus phone cash, with no expenses added. For
                ' example, 900 - 950 gives -50.
                paramDiferenciaR.Value = valoresCorte.GetValue(21)
                If (valoresCorte.GetValue(21) IsNot DBNull.Value) Then
                    DifTelefono = CDec(valoresCorte.GetValue(21))
                Else
                    DifTelefono = 0
                End If
            End If

            ' The reader and the connection are released before the print job starts, so the
            ' connection is not held while the printer works.
            valoresCorte.Close()
            ' The connection is closed here on the normal path, and in the Catch on the failure
            ' path.
            cnx.Desconecta()
            ' This test must match the one before the query, because only the report refreshed
            ' there is filled and printed here.
            If (tipoImpresora.ToUpper = "TERMICA") Then
                ' Each parameter name must exist in the thermal report, and each value is bound
                ' under exactly that name.
                infoCorteT.SetParameterValue("nombreSucursal", paramNombreSucursal)
                infoCorteT.SetParameterValue("fecha", paramFecha)
                infoCorteT.SetParameterValue("hora", paramHora)
                infoCorteT.SetParameterValue("retiro", paramRetiro)
                infoCorteT.SetParameterValue("mostrador", paramMostrador)
                infoCorteT.SetParameterValue("mostradortc", paramMostradorTC)
                infoCorteT.SetParameterValue("telefono", paramTelefono)
                infoCorteT.SetParameterValue("telefonotc", paramTelefonoTC)
                infoCorteT.SetParameterValue("consumos", paramConsumos)
                ' The report defines this parameter as "consumotc", not "consumostc". Names must
                ' match the report exactly.
                infoCorteT.SetParameterValue("consumotc", paramConsumosTC)
                infoCorteT.SetParameterValue("todopagado", paramTodoPagados)
                infoCorteT.SetParameterValue("todopagadotc", paramTodoPagadosTC)
                infoCorteT.SetParameterValue("cortesias", ParamCortesias)
                infoCorteT.SetParameterValue("totalefectivo", paramTotalEfectivo)
                infoCorteT.SetParameterValue("totaltc", paramTotalTC)
                infoCorteT.SetParameterValue("total", paramTotal)
                infoCorteT.SetParameterValue("cantidad_letra", paramCantidadLetra)
                infoCorteT.SetParameterValue("retiroM", paramRetiroM)
                infoCorteT.SetParameterValue("retiroR", paramRetiroR)
                infoCorteT.SetParameterValue("cantidadletras2", paramcantidadletras2)
                infoCorteT.SetParameterValue("supervisor", paramSupervisor)
                infoCorteT.SetParameterValue("diferenciaM", paramDiferenciaM)
                infoCorteT.SetParameterValue("diferenciaR", paramDiferenciaR)
                ' The viewer on FormReporte is pointed at the same report object that is printed
                ' next.
                FormReporte.CrystalReportViewer1.ReportSource = infoCorteT
                ' One copy, not collated. Start and end page 0 print every page.
                infoCorteT.PrintToPrinter(1, False, 0, 0)
                infoCorteT.Refresh()
                infoCorteT.Dispose()
                infoCorteT.Close()
            Else
                ' The standard layout receives the same 23 parameters under the same names as the
                ' thermal branch, so a parameter added to one branch has to be added to the other.
                infoCorte.SetParameterValue("nombreSucursal", paramNombreSucursal)
                infoCorte.SetParameterValue("fecha", paramFecha)
                infoCorte.SetParameterValue("hora", paramHora)
                infoCorte.SetParameterValue("retiro", paramRetiro)
                infoCorte.SetParameterValue("mostrador", paramMostrador)
                infoCorte.SetParameterValue("mostradortc", paramMostradorTC)
                infoCorte.SetParameterValue("telefono", paramTelefono)
                infoCorte.SetParameterValue("telefonotc", paramTelefonoTC)
                infoCorte.SetParameterValue("consumos", paramConsumos)
                infoCorte.SetParameterValue("consumotc", paramConsumosTC)
                infoCorte.SetParameterValue("todopagado", paramTodoPagados)
                infoCorte.SetParameterValue("todopagadotc", paramTodoPagadosTC)
                infoCorte.SetParameterValue("cortesias", ParamCortesias)
                infoCorte.SetParameterValue("totalefectivo", paramTotalEfectivo)
                infoCorte.SetParameterValue("totaltc", paramTotalTC)
                infoCorte.SetParameterValue("total", paramTotal)
                infoCorte.SetParameterValue("cantidad_letra", paramCantidadLetra)
                infoCorte.SetParameterValue("retiroM", paramRetiroM)
                infoCorte.SetParameterValue("retiroR", paramRetiroR)
                infoCorte.SetParameterValue("cantidadletras2", paramcantidadletras2)
                infoCorte.SetParameterValue("supervisor", paramSupervisor)

                infoCorte.SetParameterValue("diferenciaM", paramDiferenciaM)
                infoCorte.SetParameterValue("diferenciaR", paramDiferenciaR)
                ' As in the thermal branch, the viewer gets the report source before the direct
                ' print.
                FormReporte.CrystalReportViewer1.ReportSource = infoCorte
                infoCorte.PrintToPrinter(1, False, 0, 0)
                infoCorte.Refresh()
                infoCorte.Dispose()
                infoCorte.Close()
            End If

        Catch ex As Exception
            ' The failure is not rethrown. The caller cannot tell it from success, and the class
            ' totals keep whatever values were set before the exception.
            cnx.Desconecta()
            ' Only the exception message is logged, tagged with the class and method names.
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketCorte")
        End Try
    End Sub
#End Region
End Class
