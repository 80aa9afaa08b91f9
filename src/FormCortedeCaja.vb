Imports MySql.Data.MySqlClient
''' <summary>
''' Stores the current cut's outcome for TSGuardar_Click. Only corte sets it to True, after the caja
''' update, the corte row, the optional inventory steps and the backup have all run. Nothing in this
''' form sets it back to False.
''' </summary>
Public Class FormCortedeCaja
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim venta As New ClassVenta 'LLAMO A LA CLASE VENTA PARA REALIZAR ACCIONES RELACIONADAS CON LA MISMA
    Dim inventarios As New ClassInventario 'LLAMO A LA CLASE INVENTARIO PARA REALIZAR ACCIONES RELACIONADAS CON LA MISMA
    ''' <summary>
    ''' contextmenusts gets no items in this form. quitarClickDerecho attaches it to txtTotalGasto,
    ''' so right-clicking that box shows this menu instead of the standard text-box menu.
    ''' </summary>
    Private WithEvents contextmenusts As New ContextMenuStrip 'INSTANCIA A LA PROPIEDAD ContextMenu PARA ESTABLECER EL CONTEXT MENU DE LA APLICACION
    Dim guardoCorte As Boolean = False

    ''' <summary>
    ''' Also reached from FormCortedeCaja_KeyDown when Escape is pressed.
    ''' </summary>
    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Performs the register close for one caja row. It validates, asks for confirmation, and reads
    ''' today's sales, withdrawal and expense totals in a single query. It then marks the caja row
    ''' as cut with those totals and stores the corte row through guardarCorte. The read filters by
    ''' idCajaCorte and idCajaSucCorte, while the UPDATE and the fallback use IDCaja, IDCajaSuc and
    ''' IDSucursal; TSGuardar_Click passes IDCaja and IDCajaSuc, so both address the same register.
    ''' The outcome is reported only through guardoCorte.
    ''' </summary>
    Private Sub corte(ByVal idCajaCorte As Integer, idCajaSucCorte As Integer)
        Dim diferenciaM As Decimal
        Dim diferenciaT As Decimal
        Dim totalVentasTC As Decimal
        Dim consumo As Decimal
        Dim cortesia As Decimal
        Dim gastoCaja As Decimal
        Dim todoPagado As Decimal
        Dim total As Decimal
        Dim tel As Decimal
        Dim conDatos As Boolean = False
        Dim lista As MySqlDataReader
        Dim retiroM As Decimal
        Dim retiroR As Decimal
        Dim consumosTC As Decimal
        Dim mostradorTC As Decimal
        Dim telefonoTC As Decimal
        Dim ticketConsumosTC As Integer
        Dim ticketMTC As Integer
        Dim ticketTTC As Integer
        Dim ticketTPTC As Integer
        Dim todoPagadoTC As Decimal
        Dim ticketConsumos As Integer
        Dim ticketCortesias As Integer
        Dim ticketM As Integer
        Dim ticketR As Integer
        Dim ticketRR As Integer
        Dim ticketT As Integer
        Dim ticketTP As Integer
        Dim totalVentas As Decimal
        Dim caja As Decimal
        Dim totalRetiros As Decimal
        Dim CorreoInventario As String = ""
        Dim fechaCorte As String = ""
        Dim cmd As MySqlCommand
        Try
            ' A failed validation takes the Else branch, which re-enables TSGuardar because
            ' TSGuardar_Click disabled it before calling here. Answering No to the confirmation
            ' skips everything and leaves guardoCorte False.
            If validaciones(True) = True Then
                If ShowMessage.ShowMsg("SE HARÁ CORTE DEL DÍA " & fecha & ".", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    ' Returns one row per caja, built from correlated subqueries. Each subquery
                    ' stores its value in a MySQL user variable, so later columns (totalVentas,
                    ' totalretiros, the unaliased totalFinal, diferenciaM, diferenciaR) reuse
                    ' earlier sums. A sale counts only when the sale and its payment detail both
                    ' have status 1, are dated today by the server clock, and belong to this
                    ' register. id_tipopagoventa 1 feeds the first block and 2 feeds the TC block.
                    ' The sale type is the first active tipoventa carrying the mostrador,
                    ' domicilio, cortesia or consumo flag. The caja must still have corte=0,
                    ' otherwise no row comes back.
                    lista = cnx.consulta("select @Mostrador := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1) as mostrador, " & _
                        "@ticketM := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1) as ticketM, " & _
                        "@Telefono := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1) as telefono, " & _
                        "@ticketT := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status=1 limit 0,1) AND v.ID_CAJA= c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=1) as ticketT, " & _
                        "@Cortesias := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.cortesia=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND vdp.id_tipopagoventa=1) as cortesias, " & _
                        "@ticketCortesias := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.cortesia=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=1) as ticketCortesias, " & _
                        "@Consumos := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=1) as consumos, " & _
                        "@ticketConsumos := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=1) as ticketConsumos, " & _
                        "@Todopagado := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=1) as todopagado, " & _
                        "@ticketTP := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.ID_CAJA = c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=1) as ticketTP, " & _
                        "@totalVentas := (@Mostrador+@Telefono+@Cortesias+@Consumos+@Todopagado) as totalVentas, " & _
                        "@retiroM := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa in(1,8) and id_tipomovimientocaja=1) as retiroM, " & _
                        "@retiroR := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =2 and id_tipomovimientocaja=1) as retiroR, " & _
                        "@ticketR := ((select count(*) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and mostrador=1 limit 0,1))) as ticketR, " & _
                        "@ticketRR := (select count(*) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and domicilio=1 limit 0,1)) as ticketRR, " & _
                        "@totalretiros := (if(@retiroM is null,0,@retiroM) + if(@retiroR is null,0,@retiroR)) as totalRetiros, " & _
                        "@MostradorTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=2) as mostradortc, " & _
                        "@ticketMTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=2) as ticketMTC, " & _
                        "@TelefonoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=2) as telefonotc, " & _
                        "@ticketTTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status=1 limit 0,1) AND v.ID_CAJA= c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=2) as ticketT, " & _
                        "@ConsumosTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=2) as consumos, " & _
                        "@ticketConsumosTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal and vdp.id_tipopagoventa=2) as ticketConsumos, " & _
                        "@TodopagadoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=2) as todopagado, " & _
                        "@ticketTPTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)=curdate() AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.ID_CAJA = c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=2) as ticketTP, " & _
                        "@totalVentasTC := (@MostradorTC+@TelefonoTC+@ConsumosTC+@TodopagadoTC) as totalVentasTC,  " & _
                        "@totalFinal := if(@TotalVentas is null,0,@totalVentas) + if(@totalVentasTC is null,0,@totalVentasTC),  " & _
                        "/*concat(if(u.nombre is null,'',u.nombre),' ',if(u.apellido is null,'',apellido))*/ '' as supervisor,  " & _
                        "@gasto := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja=5),0) as gasto,  " & _
                        "@diferenciaM := (@retiroM ) - @Mostrador as diferenciaM,  " & _
                        "@diferenciaT := @retiroR - @Telefono as diferenciaR  " & _
                        "from caja c  " & _
                        "/*inner join usuario u on (u.id_usuario = c.id_autoriza and u.id_sucursal=c.id_autorizasucursal)*/  " & _
                        "where c.id_caja='" & idCajaCorte & "' and c.id_sucursal='" & idCajaSucCorte & "' and c.status=1 and c.corte=0 limit 0,1;")

                    ' With no row (caja already cut, inactive or not found), every total keeps its
                    ' Decimal default of 0, and the steps below still run with those zeros. LIMIT
                    ' 0,1 means the loop body runs at most once.
                    If lista.HasRows Then
                        While lista.Read()
                            ' Values are read by position, so the SELECT's column order is a
                            ' contract: 0-9 are the amounts and ticket counts, 10 totalVentas,
                            ' 11-12 withdrawals, 13-14 withdrawal counts, 15 totalRetiros, 16-24
                            ' the TC block, 27 gasto, 28-29 the differences. Columns 25 and 26 are
                            ' not read. Inserting a column shifts every index after it. total
                            ' holds the counter amount, which is stored as TOTALMOSTRADOR and
                            ' passed to guardarCorte as caja.
                            total = lista.GetValue(0) 'mostrador
                            tel = lista.GetValue(2) 'telefono
                            cortesia = lista.GetValue(4) 'cortesias
                            todoPagado = lista.GetValue(8) 'todopagado
                            consumo = lista.GetValue(6) 'consumos
                            totalVentas = lista.GetValue(10)
                            ' retiroM sums this register's cajamovimiento rows with
                            ' id_tipomovimientocaja 1 and tipoventa 1 or 8; retiroR uses tipoventa
                            ' 2. Both are NULL-guarded to 0, and the two differences are measured
                            ' against them.
                            retiroM = lista.GetValue(11)
                            retiroR = lista.GetValue(12)
                            totalRetiros = lista.GetValue(15)
                            ticketM = lista.GetValue(1)
                            ticketT = lista.GetValue(3)
                            ticketConsumos = lista.GetValue(7)
                            ticketCortesias = lista.GetValue(5)
                            ticketTP = lista.GetValue(9)
                            ticketR = lista.GetValue(13)
                            ticketRR = lista.GetValue(14)
                            mostradorTC = lista.GetValue(16)
                            ticketMTC = lista.GetValue(17)
                            telefonoTC = lista.GetValue(18)
                            ticketTTC = lista.GetValue(19)
                            consumosTC = lista.GetValue(20)
                            ticketConsumosTC = lista.GetValue(21)
                            todoPagadoTC = lista.GetValue(22)
                            ticketTPTC = lista.GetValue(23)
                            totalVentasTC = lista.GetValue(24)
                            ' gasto sums this register's active cajamovimiento rows with
                            ' tipomovimientocaja 5 and tipoventa 1. ifnull makes it 0 instead of
                            ' NULL when there are none.
                            gastoCaja = lista.GetValue(27)
                            caja = retiroM + retiroR
                            ' diferenciaM is retiroM minus the counter amount and diferenciaT is
                            ' retiroR minus the telephone amount, both computed in SQL. Example:
                            ' retiroR 500.00 and telefono 520.00 give diferenciaT -20.00;
                            ' withdrawing 530.00 instead would give +10.00.
                            diferenciaM = lista.GetValue(28)
                            diferenciaT = lista.GetValue(29)
                        End While
                    End If
                    ' The reader must be closed before any other command runs, because a
                    ' MySqlConnection allows only one open reader at a time. Desconecta then
                    ' releases the connection for manipuladorDatos.
                    lista.Close()
                    cnx.Desconecta()
                    ' Marks the register as cut before the corte row exists. It records the
                    ' logged-in user as authorizer and stores each total with two decimals (1234.5
                    ' becomes 1234.50). The CORTE=0 condition keeps an already cut register from
                    ' being rewritten. Because this runs first, a failure in guardarCorte must
                    ' undo it, which the branch below does. TC block values are not written to
                    ' caja here.
                    cnx.manipuladorDatos(" UPDATE caja SET FECHACORTE=now(), ID_AUTORIZA='" & IDUsuario & "', " & _
                    " ID_AUTORIZASUCURSAL='" & IDUsuarioSuc & "', " & _
                    " TOTALMOSTRADOR='" & Format(CDec(Trim(total)), "###0.00") & "', " & _
                    " TOTALTELEFONO='" & Format(CDec(Trim(tel)), "###0.00") & "', " & _
                    " TOTALCONSUMOS='" & Format(CDec(Trim(consumo)), "###0.00") & "', " & _
                    " TOTALTODOPAGADO='" & Format(CDec(Trim(todoPagado)), "###0.00") & "', " & _
                    " TOTALCORTESIAS='" & Format(CDec(Trim(cortesia)), "###0.00") & "', " & _
                    " ACTUALIZACION=now(), CORTE = 1 " & _
                    " WHERE ID_SUCURSAL='" & IDSucursal & "' AND STATUS=1 AND ID_CAJA='" & IDCaja & "' AND CORTE=0;", False)

                    ' guardarCorte stores txtTotalGasto as the corte's gasto. At that moment the
                    ' box holds this register's type-5 movement total, not the grid sum
                    ' calculargasto wrote when the form was shown.
                    txtTotalGasto.Text = gastoCaja

                    ' Must be set before guardarCorte. It stays readable afterwards because
                    ' limpiaDatosCorte leaves this box alone, and TSGuardar_Click reads it back to
                    ' report a telemarketing difference. Assigning it also fires
                    ' txtDiferenciaT_TextChanged, which recolors the box.
                    txtDiferenciaT.Text = diferenciaT

                    ' guardarCorte returns False only when an exception reaches its own catch; an
                    ' insert that yields no id still counts as success. Arguments map by position:
                    ' total becomes caja, totalVentasTC becomes totalCredito, and diferenciaM
                    ' becomes diferenciaC.
                    If Not guardarCorte(total, tel, consumo, cortesia, todoPagado, totalVentasTC, diferenciaM, diferenciaT) Then
                        ' The cut row was not stored: the register is marked uncut again and the cut stops.
                        cmd = New MySqlCommand("UPDATE caja SET CORTE = 0 WHERE ID_SUCURSAL = @idSucursal AND STATUS = 1 AND ID_CAJA = @idCaja AND NOT EXISTS (SELECT id_corte FROM corte WHERE status = 1 AND id_caja = @idCaja AND id_cajasuc = @idCajaSuc);", cnx.conexion)
                        cmd.Parameters.AddWithValue("@idSucursal", IDSucursal)
                        cmd.Parameters.AddWithValue("@idCaja", IDCaja)
                        cmd.Parameters.AddWithValue("@idCajaSuc", IDCajaSuc)
                        ' cmd was created on cnx.conexion, so that connection is opened just for
                        ' this statement and released right after it.
                        cnx.Conecta()
                        cmd.ExecuteNonQuery()
                        cnx.Desconecta()
                        ShowMessage.ShowMsg("Surgió un problema al realizar el corte, " & vbCrLf & "reporte al Departamento de Sistemas por favor.", ShowMsgImage.Critical)
                        ' Leaving here keeps guardoCorte False, so TSGuardar_Click stops right
                        ' after its call to corte. TSGuardar stays disabled on this path.
                        Exit Sub
                    End If

                    ' Once the corte row is stored, this form offers neither resending the
                    ' physical inventory nor a second save.
                    TSCorregir.Enabled = False
                    TSGuardar.Enabled = False

                    cnx.eliminaConsultasql()

                    ' The date comes from the database server, not the PC, in yyyy-mm-dd form for
                    ' the procedure's @fecha parameter. The same variable is reused later for the
                    ' mail timestamp.
                    fechaCorte = cnx.DevolverCAMPO(Me.Name, "select date_format(now(),'%Y-%m-%d');")

                    ' The inventory procedure runs only when configuracionesauditoria has
                    ' INVENTARIO_CORTE with VALOR 1. Its own Try only logs failures, so an
                    ' inventory error neither undoes nor stops the cut.
                    If cnx.devolverRegistro(Me.Name, "select VALOR from configuracionesauditoria WHERE VALOR=1 AND CONFIGURACION='INVENTARIO_CORTE' LIMIT 1;") = True Then

                        cmd = New MySqlCommand("CALL corteInventario(@idSucursal, @idUsuario, @idUsuarioSuc, @fecha);", cnx.conexion)
                        cmd.Parameters.AddWithValue("@idSucursal", IDSucursal)
                        cmd.Parameters.AddWithValue("@idUsuario", IDUsuario)
                        cmd.Parameters.AddWithValue("@idUsuarioSuc", IDUsuarioSuc)
                        cmd.Parameters.AddWithValue("@fecha", fechaCorte)

                        Try
                            cnx.Conecta()
                            ' The scalar result is discarded; the call is made only for its effect
                            ' in the database.
                            cmd.ExecuteScalar()
                            cnx.Desconecta()
                        Catch ex As Exception
                            cnx.Log(ex.Message, Me.Name, "CortedeInventario")
                        End Try
                    End If

                    ' Mailing the inventory depends on ENVIAR_CORREO_INVENTARIO: an empty value or
                    ' anything other than the trimmed text 1 skips it. fechaCorte is overwritten
                    ' with a server timestamp in dd/mm/yyyy and 12-hour time for the mail, after
                    ' the procedure has already used the earlier form.
                    CorreoInventario = cnx.DevolverCAMPO("ClassInventario", "select valor from configuracionesauditoria where configuracion='ENVIAR_CORREO_INVENTARIO' limit 1;")

                    If Trim(CorreoInventario).Length > 0 Then
                        If Trim(CorreoInventario) = "1" Then
                            fechaCorte = cnx.DevolverCAMPO(Me.Name, "select date_format(now(),'%d/%m/%Y %r');")
                            If inventarios.correoInventario(fechaCorte, Me.DataGridView1, False) = True Then

                            End If
                        End If
                    End If

                    ' The backup is taken after the caja update and the corte insert, so it
                    ' contains the finished cut.
                    RespaldoBD()
                    ' guardarCorte ended with limpiaDatosCorte, which emptied gridGasto and set
                    ' txtTotalGasto to 0.00. This call reloads today's purchases and expenses and
                    ' recomputes the total for display.
                    consultaGastos()

                    ' An exception in the statements after this point reaches the catch with the
                    ' flag already True. The final-cut event is then skipped, while
                    ' TSGuardar_Click still continues with its post-cut work.
                    guardoCorte = True

                    ShowMessage.ShowMsg("CORTE REALIZADO CON ÉXITO, " & vbCrLf & "QUE TENGA UN EXCELENTE DÍA.", ShowMsgImage.Info)

                    ' Sets cantidad to 0 on every active nivelesproduccion row, with no branch
                    ' filter.
                    Dim sql2 As String = "UPDATE nivelesproduccion SET cantidad = 0 WHERE status = 1;"

                    cnx.manipuladorDatos(sql2, False)


                End If
            Else
                ' TSGuardar_Click disabled the button before calling corte. Re-enabling it here
                ' lets the user resolve the reported problem and try again.
                TSGuardar.Enabled = True
            End If

            ' Records the final-cut event only after a complete cut. tipo_suceso is looked up with
            ' the form's Name as clave, and the motive comes from sucesos_motivos for that event
            ' type.
            If guardoCorte Then
                Dim idcriterio As Integer = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA';")
                Dim idtiposuceso As Integer = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA';")
                Dim idmotivo As Integer = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & idtiposuceso & " limit 1; ")

                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA FINAL", idcriterio, idmotivo, "CORTE DE CAJA FINAL REALIZADO", IDUsuario, IDUsuarioSucursal, 3)
            End If
        Catch ex As Exception
            ShowMessage.ShowMsg("Surgió un problema al realizar el corte, " & vbCrLf & "reporte al Departamento de Sistemas por favor.", ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "corte")
        End Try


    End Sub

    ''' <summary>
    ''' Sets valor to 0 on every configuracionesauditoria row whose name contains ENVIO PEDIDO
    ''' AUTOMATICO ACEITE, because LIKE with % on both sides matches the phrase anywhere in the
    ''' name.
    ''' </summary>
    Private Sub modificarVariablesAcidez()
        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET valor = 0 WHERE configuracion  LIKE '%ENVIO PEDIDO AUTOMATICO ACEITE%'", False)
    End Sub

    ''' <summary>
    ''' Links today's puntero rows of this branch that still carry id_corte '0' to the new cut id;
    ''' rows already linked to a cut keep their value. A blank id changes nothing. Errors are only
    ''' logged, so guardarCorte still returns True.
    ''' </summary>
    Private Sub actualizarPuntero(ByVal id_corte As String)
        Try
            Dim sql As String = ""
            If Trim(id_corte).Length > 0 Then
                sql = "UPDATE puntero SET id_corte = '" & id_corte & "' WHERE id_corte = '0' AND id_sucursal = '" & IDSucursal & "' AND DATE(fechaalta) = CURDATE();"
                cnx.manipuladorDatos(sql, False)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "actualizarPuntero")
        End Try
    End Sub

    ''' <summary>
    ''' Drives the whole close from the save button. It runs preliminary checks, then corte, then
    ''' the post-cut work: counter resets, money and inventory difference events, and mailing of
    ''' pending events. Everything after corte depends on guardoCorte. All of it runs inside one
    ''' Try, so a failure after the cut shows an error even though the cut is already stored.
    ''' </summary>
    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim correoSucesos As New ClassCorreoSucesos
        Dim tiempo = DateTime.Now

        Dim supervisor As String = ""

        Dim susceso As String
        Dim subsuceso As String = ""
        Dim idCriterio As Integer = 0
        Dim idSuceso As Integer = 0
        Dim idTipoSuceso As Integer = 0
        Dim sql As String = ""
        '*** Declaración de variables para el día de la semana.
        Dim dia As Integer
        Dim dtdiasem As DataTable
        Try
            ' Taken from the PC clock at click time. It later decides whether the Saturday report
            ' or the daily report is mailed.
            dia = tiempo.DayOfWeek()
            ' Disabled first so a second click cannot start another cut. The early exits below
            ' leave it disabled; only a failed validaciones inside corte turns it back on.
            TSGuardar.Enabled = False
            ' Runs before any check, so erroneous sales are cancelled even when the click ends at
            ' one of the early exits.
            venta.cancelarVentasConError()
            supervisor = cnx.DevolverCAMPO(Me.Name, "select date_format(now(),'%Y-%m-%d') as fecha;")

            ' At most one cut per branch per server date: any active corte row dated today for
            ' IDSucursal stops here, whatever its register.
            If cnx.devolverRegistro(Me.Name, "select id_corte from corte where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO UN CORTE CON ANTERIORIDAD.", ShowMsgImage.Security)
                Exit Sub
            End If

            ' gridCorteCaja is filled on Shown with this register's finished turns for today. An
            ' empty grid means no turn was closed, so the cut stops.
            If Not (gridCorteCaja.RowCount > 0) Then
                ShowMessage.ShowMsg("NO SE HA REALIZADO EL CORTE DE CAJA.", ShowMsgImage.Critical)
                Exit Sub
            End If

            ' IDCaja and IDCajaSuc are converted to text for Trim; validaciones separately rejects
            ' a value of 0.
            If Trim(IDCaja).Length = 0 Or Trim(IDCajaSuc).Length = 0 Then
                ShowMessage.ShowMsg("HUBO UN PROBLEMA CON EL CORTE, INTÉNTELO DE NUEVO POR FAVOR.", ShowMsgImage.Critical)
                Exit Sub
            End If

            ' corte runs its own validation and confirmation and reports the outcome only through
            ' guardoCorte.
            corte(IDCaja, IDCajaSuc)

            If Not guardoCorte Then
                Exit Sub
            End If
            ' Starts FormPrincipal's background worker before the post-cut work. RunWorkerAsync
            ' throws InvalidOperationException if that worker is still busy, which lands in the
            ' catch below. quitarSplashEspera runs on both the normal and the error path.
            FormPrincipal.bgwEspera.RunWorkerAsync()

            '----------------- actualziar numero de retiro ----------------
            cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO%'", False)
            ' Counters are reset by name pattern. LIKE with % on both sides matches any
            ' configuration name that contains the quoted phrase.
            cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO NO TE BAJES%'", False)
            cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO TELEFONO%'", False)
            '------------------------ actualizar configuración de alerta de artículos de venta sin existencia -----------------------------
            cnx.manipuladorDatos("update configuracionesauditoria set valor = '' where configuracion like '%ARTICULOS ALERTA ENVIADA VTA S/E SUCURSAL%'", False)

            '----------- AGREGAR SUCESO DE DIFERENCIA DE DINERO EN EL CORTE ----------
            '----- VERIFICAR SI HAY ALGUNA DIFERENCIA DE DINERO DESPUES DEL CORTE

            Dim dineroMostrador As Decimal = 0
            Dim dineroTelefono As Decimal = 0
            Dim mensaje As String = ""
            Dim MensajeMostrador As String = ""
            Dim mensajeTelefono As String = ""
            ' The counter difference comes from the turns grid, not from corte's diferenciaM:
            ' column 1 holds each finished turn's diferencia. Example: turns of -50.00 and +20.00
            ' give dineroMostrador -30.00. CDec throws on a blank or non-numeric cell, which
            ' reaches the catch.
            If gridCorteCaja.Rows.Count > 0 Then
                For Each x As DataGridViewRow In gridCorteCaja.Rows
                    dineroMostrador += CDec(x.Cells(1).Value)
                Next
            End If

            ' Reads back the telemarketing difference that corte placed in the box. The implicit
            ' String-to-Decimal conversion throws if the text is not numeric.
            dineroTelefono = txtDiferenciaT.Text

            ' A nonzero difference on either side produces one combined event. Example: -30.00 at
            ' the counter and 0 on the phone give a message with only the EN MOSTRADOR part.
            If dineroMostrador <> 0 Or dineroTelefono <> 0 Then
                If dineroMostrador <> 0 Then
                    MensajeMostrador = " $" & dineroMostrador & " EN MOSTRADOR"
                End If
                If dineroTelefono <> 0 Then
                    mensajeTelefono = " $" & dineroTelefono & " EN TELEMARKETING"
                End If
                mensaje = "EXISTE DIFERENCIA DE DINERO POR:" & MensajeMostrador & mensajeTelefono
                ' Criterion, event type and motive are matched by the form's Name and the exact
                ' description text. Renaming the form or the tipo_suceso description therefore
                ' changes which row is found.
                idCriterio = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion from tipo_suceso where clave = '" & Me.Name & "' and descripcion = 'DIFERENCIA DE DINERO EN CORTE DE CAJA' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idTipoSuceso = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' and descripcion = 'DIFERENCIA DE DINERO EN CORTE DE CAJA' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idSuceso = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & idTipoSuceso)
                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA FINAL", idCriterio, idSuceso, mensaje, IDUsuario, IDUsuarioSucursal, 4)
            End If

            Dim fechaHoy As String = ""
            Dim diferencia As Boolean = False
            ' Uses the PC date in the format ConvertirFechaaMysql produces. The query passes it
            ' through DATE() on the server and derives the previous days from it.
            fechaHoy = funciones.ConvertirFechaaMysql(Date.Now)

            ' Returns one row per article in this branch's inventory. INICIAL is the physical
            ' count from the day before fechaHoy, or from two days before when that is NULL, else
            ' 0, plus today's opening movements. FINAL adds purchases, incoming transfers,
            ' production, conversion and adjustment increases, and subtracts sales, outgoing
            ' transfers, waste and the matching decreases, truncated to 3 decimals. DIFERENCIA is
            ' today's physical count minus FINAL, truncated to 2 decimals. Example: inicial 10,
            ' compras 5, ventas 8, merma 1 give FINAL 6; a count of 5 gives -1.
            sql = "select a.id_articulo,a.NOMBRE, @inicial := ifnull( (select sum(fisico) from inventariofisico where id_sucursal=inv.id_sucursal and date(fechaalta) =DATE_ADD(date('" & fechaHoy & "'),INTERVAL -1 day) and status=1 and id_articulo=a.id_articulo), ifnull((select sum(fisico) from inventariofisico where id_sucursal=inv.id_sucursal and date(fechaalta) =DATE_ADD(date('" & fechaHoy & "'),INTERVAL -2 day) and status=1 and id_articulo=a.id_articulo),0)) + ifnull(i.INICIAL,0) as INICIAL, ifnull(i.COMPRAS,0) as COMPRAS,ifnull(i.traspasos_de_entrada,0) AS 'T. DE ENTRADA',ifnull(i.VENTAS,0) as VENTAS, ifnull(i.traspasos_de_salida,0) AS 'T. DE SALIDA',ifnull(i.MERMA,0) as MERMA, ifnull(i.produccion_aumenta,0) AS 'PRODUCCION (+)',ifnull(i.produccion_descuenta,0) AS 'PRODUCCION (-)', ifnull(i.ajuste_aumenta,0) AS 'AJUSTE (+)',ifnull(i.ajuste_descuenta,0) AS 'AJUSTE (-)', @final := truncate(ifnull(@inicial,0) - ifnull(i.ventas,0) + ifnull(i.compras,0) + ifnull(i.traspasos_de_entrada,0) - ifnull(i.traspasos_de_salida,0) - ifnull(i.merma,0) + ifnull(i.produccion_aumenta,0) - ifnull(i.produccion_descuenta,0) + ifnull(i.conversion_aumenta,0) - ifnull(i.conversion_descuenta,0) + ifnull(i.ajuste_aumenta,0) - ifnull(i.ajuste_descuenta,0),3) as FINAL, @fisico := ifnull((select sum(fisico) from inventariofisico where id_sucursal=inv.id_sucursal and date(fechaalta) =date('" & fechaHoy & "') and status=1 and id_articulo=a.id_articulo),0) as FISICO, TRUNCATE(@fisico - @final,2) as DIFERENCIA from inventario inv inner join articulo a on a.id_articulo=inv.id_articulo left join (select imd.ID_ARTICULO, /*inicial*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=8 then ifnull(imd.cantidad,0) else 0 end) as 'INICIAL', /*ventas*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=15 or im.id_tipomovimientoinventario=19 then ifnull(imd.cantidad,0) else 0 end) as 'VENTAS', /*compras*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=16 OR im.ID_TIPOMOVIMIENTOINVENTARIO=18  then ifnull(imd.cantidad,0) else 0 end) as 'COMPRAS', /*traspasos entrada*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=2 then ifnull(imd.cantidad,0) else 0 end) as 'TRASPASOS_DE_ENTRADA', /*traspasos salida*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=1 then ifnull(imd.cantidad,0) else 0 end) as 'TRASPASOS_DE_SALIDA', /*merma*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=10 then ifnull(imd.cantidad,0) else 0 end) as 'MERMA', /*produccion aumenta*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=12 and imd.produccion=1 then ifnull(imd.cantidad,0) else 0 end) as 'PRODUCCION_AUMENTA', /*produccion disminuye*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=12 and imd.produccion=0 then ifnull(imd.cantidad,0) else 0 end) as 'PRODUCCION_DESCUENTA', /*conversion aumenta */ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=11 and imd.conversion=1 then ifnull(imd.cantidad,0) else 0 end) as 'CONVERSION_AUMENTA', /*conversion disminuye*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=11 and imd.conversion=0 then ifnull(imd.cantidad,0) else 0 end) as 'CONVERSION_DESCUENTA', /*ajuste de suma*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=14 then ifnull(imd.cantidad,0) else 0 end) as 'AJUSTE_AUMENTA', /*ajuste de resta*/ sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=17 then ifnull(imd.cantidad,0) else 0 end) as 'AJUSTE_DESCUENTA' from inventariomovimiento im inner join inventariomovimientodetalle imd on imd.id_inventariomovimiento=im.id_inventariomovimiento and imd.id_inventariomovimientosucursal=im.id_sucursal where im.id_sucursal='" & IDSucursal & "' and date(im.fechaalta) = date('" & fechaHoy & "') and imd.status=1 group by imd.id_articulo) as i on i.id_articulo=a.id_articulo where inv.id_sucursal='" & IDSucursal & "' and inv.status=1 order by a.nombre asc;"

            Dim dt = cnx.DataTable(sql)

            ' Only the last column, DIFERENCIA, is inspected, so it must stay the final column of
            ' the SELECT. The first nonzero article ends the search; an empty result leaves
            ' diferencia False.
            If dt.Rows.Count > 0 Then
                For Each fila In dt.Rows
                    If fila(dt.Columns.Count - 1) <> 0 Then
                        diferencia = True
                        Exit For
                    End If
                Next
            End If

            ' One generic event is stored however many articles differ; the articles themselves
            ' are not listed.
            If diferencia Then
                mensaje = "EXISTE DIFERENCIA(S) EN EL INVENTARIO"

                idCriterio = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion from tipo_suceso where clave = '" & Me.Name & "' and descripcion = 'DIFERENCIA DE INVENTARIO EN CORTE DE CAJA' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idTipoSuceso = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' and descripcion = 'DIFERENCIA DE INVENTARIO EN CORTE DE CAJA' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idSuceso = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & idTipoSuceso)
                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA FINAL", idCriterio, idSuceso, mensaje, IDUsuario, IDUsuarioSucursal, 5)
            End If


            '*** ENVIO DE SUCESOS
            If dia = DayOfWeek.Saturday Then
                ' On Saturday the mail takes every unsent event whose criterion reports DIARIO or
                ' SEMANAL, from any date. Other days take only today's unsent DIARIO events, so
                ' SEMANAL events wait for a Saturday cut.
                dtdiasem = cnx.DataTable("Select ID_Suceso, su.ID_Sucursal, Sistema, s.nombre as Sucursal, procedimiento, su.detalles, u.nombre as Usuario, su.fechaalta From Sucesos su inner join sucursal s on su.id_sucursal = s.id_sucursal inner join usuario u on su.id_usuario = u.id_usuario and su.id_usuariosucursal = u.id_sucursal inner join criterios_aceptacion ca on su.id_criterioaceptacion = ca.id_criterioaceptacion Where enviado = 0 and ca.tipo_informe in ('DIARIO', 'SEMANAL');")
                susceso = "Informe Semanal y Diario de Sucesos"
            Else
                dtdiasem = cnx.DataTable("Select ID_Suceso, su.ID_Sucursal, Sistema, s.nombre as Sucursal, procedimiento, su.detalles, u.nombre as Usuario, su.fechaalta From Sucesos su inner join sucursal s on su.id_sucursal = s.id_sucursal inner join usuario u on su.id_usuario = u.id_usuario and su.id_usuariosucursal = u.id_sucursal inner join criterios_aceptacion ca on su.id_criterioaceptacion = ca.id_criterioaceptacion Where enviado = 0 and date(su.fechaalta) = date(now()) and ca.tipo_informe = 'DIARIO';")
                susceso = "Informe de Sucesos del Dia: " & funciones.ConvertirFechaaMysql(DateTime.Now)
            End If

            ' Each mailed row is then marked enviado=1 by id_suceso and id_sucursal (columns 0 and
            ' 1). If ArmarCorreo throws, the catch is reached before any row is marked, so the
            ' rows are offered again at the next cut.
            If dtdiasem.Rows.Count > 0 Then
                correoSucesos.ArmarCorreo(susceso, dtdiasem)
                For Each fila As DataRow In dtdiasem.Rows
                    cnx.manipuladorDatos("update sucesos set enviado = 1 where id_suceso = " & fila(0) & " and id_sucursal = " & fila(1), False)
                Next
            End If

            '--------------------------
            funciones.quitarSplashEspera()
            ' Sleep blocks the UI thread for two seconds before the final message; the error path
            ' does the same.
            Threading.Thread.Sleep(2000)

            ShowMessage.ShowMsg("Información enviada con éxito", ShowMsgImage.Info)
        Catch ex As Exception
            ' The error path also clears the splash before showing its message.
            funciones.quitarSplashEspera()
            Threading.Thread.Sleep(2000)
            ShowMessage.ShowMsg("Surgió un error al realizar el corte, favor de contactar al Departamento de Sistemas", ShowMsgImage.Alert)
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the pre-cut checks in order; the first failing hard check returns False. With
    ''' conMensaje True, each failure shows its reason and some conditions only ask for
    ''' confirmation. With conMensaje False, those confirmation checks are skipped, hard checks fail
    ''' silently, and confirmacionTraspasos still runs. corte is the caller here and passes True. An
    ''' exception is logged and counts as a failure.
    ''' </summary>
    Private Function validaciones(ByVal conMensaje As Boolean) As Boolean
        Try
            ' IDCaja or IDCajaSuc equal to 0 stops the cut before any database check.
            If IDCaja = 0 Or IDCajaSuc = 0 Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("SURGIÓ UN PROBLEMA INTÉNTELO DE NUEVO", ShowMsgImage.Alert)
                End If
                Return False
            End If
            ' Any row in TIEMPO for this branch with STATUS 1 and BOLSA 0 blocks the cut.
            If cnx.devolverRegistro(Me.Name, "SELECT * FROM TIEMPO WHERE STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND BOLSA = 0;") = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY PEDIDOS EN STEAMER QUE NO SE HAN DADO BOLSA", ShowMsgImage.Alert)
                End If
                Return False
            End If
            ' The venta checks that return True for something pending are hard stops. The ones
            ' compared with False further down only ask for confirmation.
            If venta.pendientesSalida = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY PEDIDOS A DOMICILIO QUE NO SE HAN DADO SALIDA", ShowMsgImage.Alert)
                End If
                Return False
            End If
            If venta.pendientesRegreso(0, 0) = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY PEDIDOS A DOMICILIO QUE NO SE HAN DADO REGRESO", ShowMsgImage.Alert)
                End If
                Return False
            End If
            If venta.pendienteRetirarRepartidores = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("RETIRA TODO EL EFECTIVO A LOS REPARTIDORES, POR FAVOR", ShowMsgImage.Alert)
                End If
                Return False
            End If
            If venta.pendientesCargarVentaInterna = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY FOLIOS PENDIENTES DE CARGAR, " & vbCrLf & "VE AL MENÚ PRINCIPAL OPCIÓN " & vbCrLf &
                                        "COMPRAS -> Folio de Compra de Almacen/Comisariato", ShowMsgImage.Alert)
                End If
                Return False
            End If
            If venta.pendientesCargarTraspaso = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY TRASPASOS DE ENTRADA PENDIENTES DE CARGAR", ShowMsgImage.Alert)
                End If
                Return False
            End If
            ''******** VALIDAR SI HAY INVENTARIO FISICO ES 1
            If cnx.devolverRegistro(Me.Name, "SELECT id_inventariofisico FROM inventariofisico WHERE STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND date(FECHAALTA)=date(now()) and  enviado = 1;") = False Then
                ' Today's physical inventory must have been sent (enviado=1). TSCorregir_Click
                ' sets enviado back to 0, so after using it this check blocks the cut until the
                ' inventory is sent again.
                If conMensaje = True Then
                    ShowMessage.ShowMsg("TIENES QUE ENVIAR TU INVENTARIO FISICO Y MERMA ANTES DEL CORTE", ShowMsgImage.Alert)
                End If
                Return False
            End If
            '*** VALIDAR QUE SE HA SELECCIONADO RESPONSABLE DEL TELEFONO
            If Trim(txtIDTelefono.Text) = "" And Trim(lbIDtelefonoSuc.Text) = "" Then
                ' Blocks only when both the user id text and the branch label are blank, because
                ' the two tests are joined with And. Focus moves to the search button before the
                ' message.
                btnUtelefono.Focus()
                If conMensaje = True Then
                    ShowMessage.ShowMsg("SELECCIONE EL USUARIO RESPONSABLE EN TELEFONO, POR FAVOR", ShowMsgImage.Alert)
                End If
                Return False
            End If

            ' limpiaDatosCorte pre-fills these with the logged-in user. The check therefore fails
            ' only after btnUsupervisor_Click cleared them and no coordinator was chosen.
            If Trim(txtIDsupervisor.Text) = "" And Trim(lbIDsupervisorSuc.Text) = "" Then
                btnUsupervisor.Focus()
                If conMensaje = True Then
                    ShowMessage.ShowMsg("SELECCIONE EL COORDINADOR O COORDINADOR SUPLENTE " & vbCrLf &
                                        "RESPONSABLE DEL CORTE, POR FAVOR", ShowMsgImage.Alert)
                End If
                Return False
            End If

            ' An empty expense grid is allowed once the user confirms. With conMensaje False the
            ' question is skipped and the check passes.
            If Not gridGasto.RowCount > 0 Then
                If conMensaje = True Then
                    If ShowMessage.ShowMsg("NO SE HAN REGISTRADO GASTOS", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                        Return False
                    End If
                End If
            End If

            ' A False result leads to the supplier-purchase question rather than a hard stop.
            If venta.pendientesCargarPanRefrescoTortilla = False Then
                If conMensaje = True Then
                    If ShowMessage.ShowMsg("NO SE REGISTRARON COMPRAS A PROVEEDOR", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                        Return False
                    End If
                End If
            End If

            If venta.pendientesFoliosCancelar = True Then
                If conMensaje = True Then
                    ShowMessage.ShowMsg("HAY VENTAS PENDIENTES DE CANCELAR POR EL COORDINADOR.", ShowMsgImage.Alert)
                End If
                Return False
            End If

            ' When no order was saved, the user is asked whether to continue. Otherwise the code
            ' looks for today's saved but unsent non-extra orders of this branch and joins their
            ' destination branch names with group_concat into one question.
            If venta.pendienteGuardarPedido = False Then
                If conMensaje = True Then
                    If ShowMessage.ShowMsg("NO SE HA GUARDADO PEDIDO DE ALMACEN NI COMISARIATO", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                        Return False
                    End If
                End If
            Else
                If conMensaje = True Then
                    If cnx.devolverRegistro(Me.Name, "select id_pedidosucursal from pedidosucursal p " &
                                            " inner join sucursal s on (s.id_sucursal = p.ID_SUCURSALPEDIDO) " &
                                            " where date(p.fechaalta)=curdate() and p.enviado=0 and p.status=1 " &
                                            " and p.id_sucursal='" & IDSucursal & "' and p.extra=0;") Then
                        If conMensaje Then
                            Dim lugar As String = ""
                            lugar = cnx.DevolverCAMPO(Me.Name, "select group_concat(s.nombre) from pedidosucursal p " &
                                                      " inner join sucursal s on (s.id_sucursal = p.ID_SUCURSALPEDIDO) " &
                                                      " where date(p.fechaalta)=curdate() and p.enviado=0 and p.status=1 " &
                                                      " and p.id_sucursal='" & IDSucursal & "' and p.extra=0;")
                            If ShowMessage.ShowMsg("NO SE HA ENVIADO EL PEDIDO DE: " & lugar & ".", " ¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                                Return False
                            End If
                        End If
                    End If
                End If
            End If

            If venta.pendientesComprasInternas = False Then
                If conMensaje = True Then
                    If ShowMessage.ShowMsg("NO SE HA REGISTRADO NINGUNA COMPRA INTERNA A ALMACEN O COMISARIATO.", " ¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                        Return False
                    End If
                End If
            End If

            '*** VERFICIAR SI HAY TRASPASOS PENDIENTES POR ENVIAR A SUCURSAL
            If FormPrincipal.confirmacionTraspasos = False Then
                ' Evaluated regardless of conMensaje, as the last check.
                Return False
            End If

            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validaciones()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prepares the form each time it is shown. Button states depend on whether the register
    ''' already has a cut. Then the turns grid, the expense grid and its total are loaded, and the
    ''' turn rows are colored.
    ''' </summary>
    Private Sub FormCortedeCaja_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Setting the text fires TextChanged, which paints the zero value white with black
            ' text.
            txtDiferenciaT.Text = "0.00"
            ' ------- VALIDACION PARA DESHABILITAR ENVIAR TICKET
            If venta.cajaTieneCorte(Me.Name) = False Then
                TSGuardar.Enabled = True
                If cnx.devolverRegistro(Me.Name, "SELECT id_inventariofisico FROM inventariofisico WHERE STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND date(FECHAALTA)=date(now()) and enviado = 1;") = False Then
                    TSCorregir.Enabled = False
                Else
                End If
            Else
                TSGuardar.Enabled = False
                TSCorregir.Enabled = False
            End If

            Dim lista As MySqlDataReader

            ' Clears the telemarketing selection and the expenses, and pre-fills the supervisor
            ' with the logged-in user, before the grids are loaded.
            limpiaDatosCorte()
            gridCorteCaja.Rows.Clear()
            ' Loads today's finished turns of this register, one grid row each: responsible name,
            ' diferencia, the turn's fechaalta and horafinturno. TSGuardar_Click sums Cells(1) and
            ' PintarGrid reads the column named diferencia, so that value must stay second.
            lista = cnx.consulta("select concat(u.nombre,' ',ifnull(u.apellido,'')) as responsable, diferencia,t.fechaalta,horafinturno from caja c inner join cajaturno t on (c.id_caja=t.id_caja and c.id_sucursal=t.id_cajasucursal) inner join usuario u on (u.id_usuario=t.id_usuario and u.id_sucursal=t.id_usuariosucursal) where date(c.fechaalta)=date(now()) and finturno=1 and c.id_caja='" & IDCaja & "' and c.id_sucursal='" & IDCajaSuc & "';")
            If lista.HasRows Then
                While lista.Read
                    gridCorteCaja.Rows.Add(lista.GetValue(0), lista.GetValue(1), lista.GetValue(2), lista.GetValue(3))
                End While
            End If
            lista.Close()
            cnx.Desconecta()

            consultaGastos()

            ' Runs after the rows are added, since PintarGrid only walks the rows present when it
            ' is called.
            PintarGrid()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormCortedeCaja_Shown")
        End Try
    End Sub

    ''' <summary>
    ''' Colors each turn row by its diferencia: negative red, positive green, zero white with black
    ''' text. Example: -15.50 is red and 0 is white. The value is held as Object, so the comparisons
    ''' are late-bound.
    ''' </summary>
    Private Sub PintarGrid()
        For Each a As DataGridViewRow In gridCorteCaja.Rows
            Dim dif As Object = a.Cells("diferencia").Value
            If dif < 0 Then
                a.DefaultCellStyle.BackColor = Color.Red
                a.DefaultCellStyle.ForeColor = Color.White
            ElseIf dif > 0 Then
                a.DefaultCellStyle.BackColor = Color.Green
                a.DefaultCellStyle.ForeColor = Color.White
            Else
                a.DefaultCellStyle.BackColor = Color.White
                a.DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub

    ''' <summary>
    ''' Escape reuses the exit button's handler; F5 is caught but performs no action.
    ''' </summary>
    Private Sub FormCortedeCaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
        End If
    End Sub

    ''' <summary>
    ''' Lets the user resend the physical inventory. When no caja row dated today has corte=1, this
    ''' branch's inventariofisico rows for today go back to enviado=0 and the change is logged with
    ''' Bitacora. The caja check has no branch or register filter, so a cut on any register today
    ''' blocks it; nothing happens and no message appears.
    ''' </summary>
    Private Sub TSCorregir_Click(sender As System.Object, e As System.EventArgs) Handles TSCorregir.Click
        Try
            If cnx.devolverRegistro(Me.Name, "select id_caja from caja where date(fechaalta)=date(now()) and status=1 and corte=1;") = False Then
                cnx.manipuladorDatos("update inventariofisico set enviado=0 where status=1 and ID_SUCURSAL='" & IDSucursal & "' and date(FECHAALTA)=date(now());", False)
                cnx.Bitacora(0, "INVENTARIOFISICO", "UPDATE INV. FISICO ENVIADO=0")
                TSCorregir.Enabled = False
                ShowMessage.ShowMsg("VERIFICA Y ENVIA EL INVENTARIO FÍSICO NUEVAMENTE.", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSCorregir_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the current telemarketing responsible before opening the search, so if the search
    ''' fills nothing, validaciones stops the cut. The list holds active users assigned to this
    ''' branch whose type is cashier or who carry the STIMER or coordinator flags.
    ''' </summary>
    Private Sub btnUtelefono_Click(sender As System.Object, e As System.EventArgs) Handles btnUtelefono.Click
        Try
            txtIDTelefono.Text = ""
            lbIDtelefonoSuc.Text = ""
            txtUtelefono.Text = ""

            ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.USUARIO AS USUARIO " & _
" from usuario U  " & _
" inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
" INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
" INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL) WHERE US.ID_SUCURSAL= " & IDSucursal & " " & _
" AND (TU.cajero=1 or STIMER=1 OR COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1) and u.status=1 and US.STATUS=1;"), txtIDTelefono, txtUtelefono, lbIDtelefonoSuc, 0, 2, 1, Me, 0, True)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnUtelefono_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the per-cut inputs; called on Shown and at the end of guardarCorte. The supervisor
    ''' defaults to the logged-in user, with the name read from usuario.
    ''' </summary>
    Private Sub limpiaDatosCorte()
        txtIDTelefono.Text = ""
        lbIDtelefonoSuc.Text = ""
        txtUtelefono.Text = ""
        txtTotalGasto.Text = "0.00"
        gridGasto.Rows.Clear()
        txtSupervisor.Text = cnx.DevolverCAMPO(Me.Name, "Select concat(nombre,' ',ifnull(apellido,'')) from usuario where id_usuario='" & IDUsuario & "' " & _
                                                 " and id_sucursal='" & IDUsuarioSuc & "' and status=1 limit 1;")
        txtIDsupervisor.Text = IDUsuario
        lbIDsupervisorSuc.Text = IDUsuarioSuc

    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Fills gridGasto from two sources. First come today's active purchases of this branch from
    ''' suppliers with proveedorsucursal=1 and insumo=0, one row per purchase with FOLIO, the joined
    ''' article names and id 0. Then come today's gastosucursal rows with their own id. guardarCorte
    ''' uses that id to tell the two apart. Values are added by position and must match the grid's
    ''' column order. group_concat output is cut at the server's group_concat_max_len.
    ''' </summary>
    Sub consultaGastos()
        Try
            Dim lista As MySqlDataReader
            gridGasto.Rows.Clear()
            lista = cnx.consulta("select concat('FOLIO: ',c.folio,' COMPRA DE: ',group_concat(a.nombre)) as descripcion,c.total from compra c " &
                "inner join compradetalle cd on (cd.id_compra=c.id_compra and cd.id_comprasucursal=c.id_sucursal) " &
                "inner join articulo a on (a.id_articulo=cd.id_articulo) " &
                "where c.id_proveedor in (select id_proveedor from proveedor where insumo=0 and proveedorsucursal=1 and status=1) " &
                "and date(c.fechaalta)=date(now()) and c.status=1 and c.id_sucursal='" & IDSucursal & "' group by c.id_compra;")
            If lista.HasRows Then
                While lista.Read
                    gridGasto.Rows.Add(lista.GetValue(0), lista.GetValue(1), 0)
                End While
            End If
            lista.Close()
            cnx.Desconecta()

            Dim lista2 As MySqlDataReader

            lista2 = cnx.consulta("select observacion,gasto,id_gasto from gastosucursal where date(fechaalta)=date(now()) and status=1 and id_sucursalalta='" & IDSucursal & "';")
            If lista2.HasRows Then
                While lista2.Read
                    gridGasto.Rows.Add(lista2.GetValue(0), lista2.GetValue(1), lista2.GetValue(2))
                End While
            End If
            lista2.Close()
            cnx.Desconecta()

            ' Recomputes txtTotalGasto from the rows just loaded.
            Me.calculargasto()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "consultaGastos()")
        End Try
    End Sub
    ''' <summary>
    ''' Sums the gasto column into txtTotalGasto, skipping blank cells. Example: rows of 15, 15 and
    ''' 200 give 230. Any exception is swallowed, leaving the previous total in the box.
    ''' </summary>
    Sub calculargasto()
        Try
            Dim total As Decimal
            total = 0
            If gridGasto.Rows.Count > 0 Then
                For Each fila4 In gridGasto.Rows
                    If fila4.Cells("gasto").Value.ToString = "" Then
                    Else
                        total = total + fila4.Cells("gasto").Value
                    End If
                Next
                txtTotalGasto.Text = total
            Else
                txtTotalGasto.Text = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Commits a pending edit as soon as the current cell becomes dirty, so the new value reaches
    ''' the cell before the user leaves it.
    ''' </summary>
    Private Sub gridGasto_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs)
        Try
            If gridGasto.IsCurrentCellDirty Then
                gridGasto.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "gridGasto_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridGasto_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub gridGasto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)

    End Sub

    Private Sub txtUmostrador_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtUtelefono_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUtelefono.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtTotalGasto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtSupervisor_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSupervisor.KeyPress
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Replaces the total-expense box's context menu with the form's own menu and attaches a
    ''' tooltip explaining that total. The tooltip's example adds 15 + 15 + 200 to 230, the same sum
    ''' calculargasto produces.
    ''' </summary>
    Private Sub FormCortedeCaja_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        quitarClickDerecho()
        ToolTip1.SetToolTip(txtTotalGasto, "Corresponde a la suma de todas las compras extras y gastos realizados en el día." & vbCrLf &
        "Ejemplo:" & vbCrLf &
        "*Compra de tortilla extra $15 pesos," & vbCrLf &
        "*Se registra un gasto de Camiones por $15 pesos," & vbCrLf &
        "*Pago de servicio de velador $200 pesos. " & vbCrLf &
        "Da un Total de Gasto de: $230 pesos.")
    End Sub

    Private Sub quitarClickDerecho()
        txtTotalGasto.ContextMenuStrip = contextmenusts
    End Sub

    ''' <summary>
    ''' Stores the cut in order: the telemarketing surplus or shortfall, the corte row, one
    ''' cortedetalle per expense row, the puntero link, and finally clearing the inputs. Returns
    ''' False only when an exception reaches the catch. An empty id from the insert skips details
    ''' and puntero but still returns True. sobrante_caja and faltante_caja are written from
    ''' sobrante and faltante, which this method leaves at 0.
    ''' </summary>
    Private Function guardarCorte(ByVal caja As Decimal, ByVal tel As Decimal, ByVal consumo As Decimal, ByVal cortesia As Decimal, ByVal pagado As Decimal, ByVal totalCredito As Decimal, ByVal diferenciaC As Decimal, ByVal diferenciaT As Decimal) As Boolean
        Dim retorno As String = ""
        Dim sobrante As Decimal = 0
        Dim faltante As Decimal = 0
        Dim sobrante_tel As Decimal = 0
        Dim faltante_tel As Decimal = 0
        Try
            ' A positive diferenciaT is a surplus; zero and negative values go to the shortfall
            ' branch with the sign flipped, where zero is ignored. Example: -20.00 stores
            ' faltante_tel 20.00 and a faltante row of 20.00; 35.00 stores sobrante_tel 35.00. The
            ' trimmed ids are converted to Integer before each call, so a blank phone user id
            ' throws here and the method returns False.
            If diferenciaT > 0 Then
                sobrante_tel = diferenciaT
                guardarSobrante(diferenciaT, Trim(txtIDTelefono.Text), Trim(lbIDtelefonoSuc.Text), "SOBRANTE DE TELEMARKETING DEL DÍA " & Now.ToShortDateString)
            Else
                faltante_tel = diferenciaT * -1
                guardarFaltante(diferenciaT * -1, Trim(txtIDTelefono.Text), Trim(lbIDtelefonoSuc.Text), "FALTANTE DE TELEMARKETING DEL DÍA " & Now.ToShortDateString)
            End If

            ' The text manipuladorDatos returns when called with True is used as the new corte id.
            ' gasto comes from txtTotalGasto, which corte has just set to the register's type-5
            ' movement total.
            retorno = cnx.manipuladorDatos("insert into corte set id_sucursal='" & IDSucursal & "', totalmostrador='" & caja & "', " & _
             "totaltelefono='" & tel & "',gasto='" & Trim(txtTotalGasto.Text) & "', id_usuariocaja='" & Trim(txtIDsupervisor.Text) & "',id_usuariocajasuc='" & Trim(lbIDsupervisorSuc.Text) & "', " & _
             "id_usuariotel='" & Trim(txtIDTelefono.Text) & "', id_usuariotelsuc='" & Trim(lbIDtelefonoSuc.Text) & "', id_supervisor='" & Trim(txtIDsupervisor.Text) & "',id_supervisorsuc='" & Trim(lbIDsupervisorSuc.Text) _
             & "',fechaalta=now(),status=1, " & _
             " sobrante_caja='" & sobrante & "', sobrante_tel='" & sobrante_tel & "', " & _
             "faltante_caja='" & faltante & "', " & _
             "faltante_tel='" & faltante_tel & "', " & _
             " id_caja='" & IDCaja & "',id_cajasuc='" & IDCajaSuc & "';", True)

            ' Expense rows with id_gasto 0 are the purchases from consultaGastos and are stored
            ' without id_gasto. observacion is escaped with MySqlHelper.EscapeString before
            ' concatenation.
            If Trim(retorno).Length > 0 Then
                If gridGasto.RowCount > 0 Then
                    For Each x As DataGridViewRow In gridGasto.Rows
                        If Not x.Cells("id_gasto").Value = 0 Then
                            cnx.manipuladorDatos("insert into cortedetalle set id_sucursal='" & IDSucursal & "', id_corte='" & retorno & "',  id_cortesuc='" & IDSucursal & "',  id_gasto='" & Trim(x.Cells("id_gasto").Value) & "',gasto='" & Trim(x.Cells("gasto").Value) & "', fechaalta=now(),status=1, observacion='" & MySqlHelper.EscapeString(Trim(x.Cells("detalle").Value)) & "'; ", False)
                        Else
                            cnx.manipuladorDatos("insert into cortedetalle set id_sucursal='" & IDSucursal & "', id_corte='" & retorno & "',  id_cortesuc='" & IDSucursal & "', gasto='" & Trim(x.Cells("gasto").Value) & "', fechaalta=now(),status=1, observacion='" & MySqlHelper.EscapeString(Trim(x.Cells("detalle").Value)) & "'; ", False)
                        End If
                    Next
                End If
                Call actualizarPuntero(retorno)
            End If

            ' Runs even when no id came back. It does not clear txtDiferenciaT, which
            ' TSGuardar_Click still reads.
            limpiaDatosCorte()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarCorte()")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Clears the selection the same way as the phone search, but the list is limited to this
    ''' branch's coordinators and substitute coordinators.
    ''' </summary>
    Private Sub btnUsupervisor_Click(sender As System.Object, e As System.EventArgs) Handles btnUsupervisor.Click
        Try
            txtIDsupervisor.Text = ""
            lbIDsupervisorSuc.Text = ""
            txtSupervisor.Text = ""
            ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, " & _
" U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.USUARIO AS USUARIO " & _
" from usuario U  " & _
" inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
" INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
" INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL) WHERE US.ID_SUCURSAL= " & IDSucursal & " " & _
" AND (COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1) and u.status=1 and US.STATUS=1;"), txtIDsupervisor, txtSupervisor, lbIDsupervisorSuc, 0, 2, 1, Me, 0, False)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnUsupervisor_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Delegates the database backup to FormPrincipal.HacerRespaldo. Having no Try here, any
    ''' exception propagates to corte's catch.
    ''' </summary>
    Private Sub RespaldoBD()
        FormPrincipal.HacerRespaldo()
    End Sub

    ''' <summary>
    ''' Writes a shortfall into faltante for the chosen responsible, with tipofaltante 1, cobrado 0
    ''' and sobrante 0, then records a Guardar Faltante event. A zero amount writes nothing. Errors
    ''' are only logged, so guardarCorte goes on to insert the corte row.
    ''' </summary>
    Private Sub guardarFaltante(ByVal cantidad As Decimal, ByVal idResponsable As Integer, ByVal idResponsableSuc As Integer, ByVal detalle As String)
        Dim idCriterio As Integer
        Dim idSuceso As Integer
        Dim idTipoSuceso As Integer
        Try
            If Not cantidad = 0 Then
                cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & cantidad & "', id_usuario='" & idResponsable & "', id_usuariosucursal='" & idResponsableSuc & "', " & _
                                     "id_sucursalfaltante='" & IDSucursal & "', " & _
                                     "observacionfaltante='" & MySqlHelper.EscapeString(detalle) & "',tipofaltante=1, " & _
                                     "fechafaltante=now(), cobrado=0,fechaalta=now(),status=1,sobrante=0;", False)

                idCriterio = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion from tipo_suceso where clave = '" & Me.Name & "' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idTipoSuceso = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                idSuceso = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & idTipoSuceso)

                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "Guardar Faltante", idCriterio, idSuceso, detalle, IDUsuario, IDUsuarioSucursal, 0)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarFaltante()")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same faltante table as guardarFaltante but sets sobrante=1 and cobrado=1 and no
    ''' tipofaltante. Zero amounts are skipped and errors are only logged.
    ''' </summary>
    Private Sub guardarSobrante(ByVal cantidad As Decimal, ByVal idResponsable As Integer, ByVal idResponsableSuc As Integer, ByVal detalle As String)
        Dim idCriterio As Integer
        Dim idSuceso As Integer
        Dim idTipoSuceso As Integer
        Try
            If Not cantidad = 0 Then
                cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & cantidad & "', id_usuario='" & idResponsable & "', id_usuariosucursal='" & idResponsableSuc & "', " & _
                                     "id_sucursalfaltante='" & IDSucursal & "', " & _
                                     "observacionfaltante='" & MySqlHelper.EscapeString(detalle) & "',fechafaltante=now(), cobrado=1,fechaalta=now(),status=1,sobrante=1;", False)

                idCriterio = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion from tipo_suceso where clave = '" & Me.Name & "' and sistema = 'SISTEMA PUNTO DE VENTA'")
                idTipoSuceso = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                idSuceso = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & idTipoSuceso)

                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "Guardar Sobrante", idCriterio, idSuceso, detalle, IDUsuario, IDUsuarioSucursal, 0)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarSobrante()")
        End Try
    End Sub

    Private Sub cmbGasto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub


    ''' <summary>
    ''' F1 in either name box opens the same user search as its button.
    ''' </summary>
    Private Sub txtUtelefono_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUtelefono.KeyDown
        If e.KeyCode = Keys.F1 Then
            btnUtelefono_Click(sender, e)
        End If
    End Sub

    Private Sub txtSupervisor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupervisor.KeyDown
        If e.KeyCode = Keys.F1 Then
            btnUsupervisor_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Colors the difference box: negative red, positive green, zero or blank white. Example:
    ''' -20.00 is red. CDec runs on every change with no Try here, so non-numeric text throws back
    ''' to the code that assigned it.
    ''' </summary>
    Private Sub txtDiferenciaT_TextChanged(sender As Object, e As EventArgs) Handles txtDiferenciaT.TextChanged

        If Trim(txtDiferenciaT.Text).Length > 0 Then
            If CDec(txtDiferenciaT.Text) < 0 Then
                txtDiferenciaT.BackColor = Color.Red
                txtDiferenciaT.ForeColor = Color.White
            ElseIf CDec(txtDiferenciaT.Text) > 0 Then
                txtDiferenciaT.BackColor = Color.Green
                txtDiferenciaT.ForeColor = Color.White
            Else
                txtDiferenciaT.BackColor = Color.White
                txtDiferenciaT.ForeColor = Color.Black
            End If
        Else
            txtDiferenciaT.BackColor = Color.White
            txtDiferenciaT.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Opens FormFaltantesSucursal modally only when a top-level item of the main menu has an
    ''' enabled drop-down item named tFormFaltantesSucursal. Access from here therefore follows that
    ''' menu item's state.
    ''' </summary>
    Private Sub TSFaltantes_Click(sender As System.Object, e As System.EventArgs) Handles TSFaltantes.Click
        For Each mi As ToolStripMenuItem In FormPrincipal.MenuPrincipal.Items
            For Each det As ToolStripItem In mi.DropDownItems 'para cada detalle del menu en el menu principal
                If det.GetType() Is GetType(ToolStripMenuItem) Then 'si el tipo de detalle es de tipo MenuItem
                    If det.Name = "tFormFaltantesSucursal" Then 'si el detalle tiene el siguiente nombre
                        If CType(det, ToolStripMenuItem).Enabled = True Then
                            FormFaltantesSucursal.ShowDialog()
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
End Class
