Imports MySql.Data.MySqlClient
Partial Public Class ClassVenta
    ''' <summary>
    ''' Records a paid sale from the order grid and returns True only after every step finishes. It
    ''' reads the settings, optionally charges a card on the pinpad, and inserts the venta header.
    ''' It then writes the detail rows, inventory, loyalty points, the TIEMPO row and the payment
    ''' rows, and flips the statuses to 1. Finally it prints a ticket and may prompt a cash
    ''' withdrawal. It returns False if the pinpad declines, if the header cannot be read back, or
    ''' if any exception occurs. Grid rows are read by fixed column index and by column name, so the
    ''' grid layout must match.
    ''' </summary>
    Public Function CobrarVenta(ByVal idTipoPago As Integer, ByVal idTarjeta As String, ByVal numTarjeta As String, ByVal idTarjetaSuc As String, ByVal idCliente As String, ByVal idClienteSuc As String, _
                                ByVal nombreCliente As String, ByVal totalVenta As String, ByVal efectivo As String, ByVal saldo As String, ByVal pGenerados As Integer, ByVal pGastados As Integer, _
                                ByVal tipoVenta As Integer, ByVal numCortesia As String, ByRef grid As DataGridView, ByVal Form As String, ByVal esVentaNoTeBajes As Short, _
                                Optional ByVal ticketTodosDatos As Boolean = True, Optional ByVal remoto As Boolean = False, Optional ByVal DireccionRemoto As String = "", Optional ByVal paraLlevar As String = "", _
                                Optional ByVal fechatmp As String = "", Optional ByVal IDRemoto As String = "", Optional ByVal Codigoout As String = "", Optional ByVal iPedido_Mas_Tarde As Integer = 0, Optional ByVal EsRappi As Boolean = False, _
                                Optional ByVal Plataforma As Integer = 0, Optional ByVal ID_VentaWebop As Integer = 0, Optional ByVal ID_ESVENTAAPPop As Integer = 0, _
                                Optional ByVal esDomicilioWeb As Boolean = False, Optional ByVal comisionTarjeta As Decimal = 0D) As Boolean


        ' SQL SET fragments such as this one end in a comma, or are empty, so they can be spliced
        ' into the venta insert in any combination.
        Dim cadenaClienteup As String
        Dim aliasClienteup As String
        Dim tarjetaPuntosup As String
        Dim observacionVentaup As String
        Dim pts As Decimal = 0
        Dim consultaTiempo As String
        Dim tipoPagoVenta As String
        ' Running total of articulo.puntos over the sold rows, one lookup per row regardless of
        ' quantity; it becomes the points credited to the card at the end.
        Dim articulosPuntos As Integer = 0
        ' Holds the clause "AND NOT cd.id_articulo IN (...)", rebuilt for each composite product
        ' row and passed to InventarioPromocion.
        Dim articulosExcluidos As String
        Dim idventa As Integer
        ' Id of the ventadetalle row inserted most recently; VENTADETALLESUB rows and the points
        ' update attach to whatever value it holds when they run.
        Dim idp As Integer
        ' Id of the most recent VENTADETALLESUB row, used as the inventory source id for that sub
        ' row.
        Dim idPSub As Integer
        Dim folio As String
        Dim ciclado As Integer = 0
        Dim Datos As String = ""
        ' Article ids configured to raise an out-of-stock alert; the single Int32 column means
        ' each configured entry must convert to an integer.
        Dim dTable As New DataTable()
        dTable.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
        ' Article ids whose out-of-stock alert has already been sent, read from a separate
        ' configuration key.
        Dim dTable2 As New DataTable()
        dTable2.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
        Dim indiceEvaluar As Integer
        Dim indiceAlertado As Integer
        Dim idCambio As Integer
        Dim compuestoArt As Integer
        Dim produccionArt As Integer
        ' Response table from the Banorte pinpad; an empty table after a charge attempt means no
        ' approval and aborts the sale.
        Dim tblPagoVenta As DataSetTicketVenta.dtRespuestaPinpadDataTable
        Dim ticketTiempoPuntos As String = ""
        ' Extra label passed to the ticket printers; it is set only for remote orders that carry
        ' both IDRemoto and Codigoout.
        Dim repar As String = ""
        Dim usuPinpad = ""
        Dim fila As Integer
        tipoPagoVenta = ""
        tblPagoVenta = New DataSetTicketVenta.dtRespuestaPinpadDataTable
        ' Either " armado = 1, " or a single space; it is spliced into the venta insert and later
        ' compared literally to choose which TIEMPO row is written.
        Dim tieneArmado As String = ""

        ' Split results of the two comma-separated configuration values that fill dTable and
        ' dTable2.
        Dim tblRestaExtre() As String
        Dim tblAlertaExTmp() As String
        Dim promoID As String
        Dim proid As String
        Dim asucursalaTodo As String

        Try

            ' Configuration flag: when it is "0", delivery sales (tipoVenta 2) are not marked as
            ' assembled.
            Dim rsOperativoReparidor As String = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            ' Pinpad use is enabled only when this value is exactly "1".
            usuPinpad = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'USA PINPAD';")


            ' Worked cases: flag "0" with tipoVenta 2 gives no armado column; flag "0" with
            ' tipoVenta 1 gives armado = 1; any other flag value gives armado = 1 for every sale
            ' type.
            If rsOperativoReparidor = "0" Then
                If tipoVenta = 2 Then
                    tieneArmado = " "
                Else
                    tieneArmado = " armado = 1, "
                End If
            Else
                tieneArmado = " armado = 1, "
            End If

            ' Shared per-sale state is reset here, so quantities from a previous sale do not carry
            ' over.
            dtArticulosCantidades.Clear()

            ' Collects out-of-stock article information during the row loop; if it is non-empty at
            ' the end, EnviaAlertaVentaSinExistencia is called.
            ArticulosVentaSinExistencia = ""
            Dim pArtsVtaSinExis = cnx.DevolverCAMPO("ClassVenta", "SELECT IFNULL(VALOR,'') VALOR FROM configuracionesauditoria WHERE CONFIGURACION LIKE '%ARTICULOS ALERTA VTA S/E SUCURSAL%';")
            ' Empty entries from leading, trailing or double commas are skipped, so "12,,40," adds
            ' only 12 and 40.
            tblRestaExtre = pArtsVtaSinExis.Split(",")
            For indiceEvaluar = 0 To tblRestaExtre.Length - 1
                If tblRestaExtre(indiceEvaluar) <> "" Then dTable.Rows.Add(tblRestaExtre(indiceEvaluar))
            Next
            ' The LIKE pattern differs from the previous one by the word ENVIADA, so the two
            ' configuration keys are read independently.
            Dim pArtsAlertaTmp = cnx.DevolverCAMPO("ClassVenta", "SELECT IFNULL(VALOR,'') VALOR FROM configuracionesauditoria WHERE CONFIGURACION LIKE '%ARTICULOS ALERTA ENVIADA VTA S/E SUCURSAL%';")
            tblAlertaExTmp = pArtsAlertaTmp.Split(",")
            For indiceAlertado = 0 To tblAlertaExTmp.Length - 1
                If tblAlertaExTmp(indiceAlertado) <> "" Then dTable2.Rows.Add(tblAlertaExTmp(indiceAlertado))
            Next
            ' A remote order paid outside the register is printed with this label on its ticket.
            If IDRemoto <> "" And Codigoout <> "" Then repar = "PAGADO CON TARJETA"

            ' The shared query buffer is cleared here and again after printing.
            consultasql = ""

            ArticulosDePromocion()

            Dim usaPantalla As Boolean = funciones.verificarUsaPantalla()
            ' When a temporary sale is being completed, its pending courtesy code (branch id
            ' concatenated with the code) is fetched so it can be marked printed after the sale is
            ' saved.
            If id_venta <> Nothing Then
                CodigoCortesia = cnx.DevolverCAMPO("ClassVenta", "Select concat(id_sucursal,codigo) as codigo from cortesia where id_venta = " + id_venta + " and canjeado = 0 and impreso = 0")
            End If
            ' A remote sale stores the customer in ID_CLIENTEREMOTO and a local sale in
            ' ID_CLIENTE. Without both an id and a name, only the alias column is written.
            If idCliente <> "" And nombreCliente <> "" Then
                If remoto = True Then
                    aliasClienteup = " ALIAS_CLIENTE = '" & EscaparSql(Trim(nombreCliente)) & "', "
                    cadenaClienteup = " ID_CLIENTEREMOTO =  '" & EscaparSql(idCliente) & "', " + "ID_CLIENTESUCURSAL='" & EscaparSql(idClienteSuc) & "', "
                Else
                    aliasClienteup = " ALIAS_CLIENTE = '" & EscaparSql(Trim(nombreCliente)) & "', "
                    cadenaClienteup = " ID_CLIENTE =  '" & EscaparSql(idCliente) & "', " + "ID_CLIENTESUCURSAL='" & EscaparSql(idClienteSuc) & "', "
                End If
            Else
                aliasClienteup = " ALIAS_CLIENTE = '" & EscaparSql(Trim(nombreCliente)) & "', "
                cadenaClienteup = ""
            End If
            ' CInt requires numeric card ids; a non-numeric value throws, and the sale ends in the
            ' catch with nothing written. These values are taken before the remote lookup below,
            ' so the header stores the card ids that were passed in.
            If idTarjeta <> "" And numTarjeta <> "" Then
                tarjetaPuntosup = " ID_TARJETAPUNTOS = '" & CInt(idTarjeta) & "', " + "ID_TARJETAPUNTOSSUCURSAL='" & CInt(idTarjetaSuc) & "', "
            Else
                tarjetaPuntosup = ""
            End If

            ' The courtesy number, when present, is appended to the sale observation; double
            ' spaces are collapsed before escaping.
            If Trim(numCortesia).Length > 0 Then
                observacionVentaup = "OBSERVACION = '" & EscaparSql(funciones.quitarEspaciosDobles(observacionVenta & " " & numCortesia)) & "', "
            Else
                observacionVentaup = "OBSERVACION = '" & EscaparSql(funciones.quitarEspaciosDobles(observacionVenta)) & "', "
            End If
            'sucursal o punto de venta que termina de pagar la venta  
            If id_sucursalTodopagado <> 0 And Trim(id_sucursalTodopagado.ToString) <> "" Then
                ' Records which branch or point of sale completed the full payment, and is only
                ' included when that id is non-zero.
                asucursalaTodo = "ID_SUCTODOPAGADO = '" & id_sucursalTodopagado & "', "
            Else
                asucursalaTodo = ""
            End If
            If DireccionRemoto <> "" Then DireccionRemoto = "direccion = '" & EscaparSql(DireccionRemoto) & "', "
            If paraLlevar <> "" Then paraLlevar = " parallevar = '" & EscaparSql(paraLlevar) & "',"
            ' For remote sales the loyalty card is resolved from the customer's active card. These
            ' looked-up values drive the points movements further down, overriding the card values
            ' passed in.
            If remoto = True And idCliente <> "" Then
                idTarjeta = cnx.DevolverCAMPO("ClassVenta", "Select id_tarjetapuntos From tarjetapuntos Where id_cliente = '" & EscaparSql(idCliente) & "' And id_clientesucursal = '" & EscaparSql(idClienteSuc) & "' And status = 1")
                idTarjetaSuc = cnx.DevolverCAMPO("ClassVenta", "Select id_sucursal From tarjetapuntos Where id_cliente = '" & EscaparSql(idCliente) & "' And id_clientesucursal = '" & EscaparSql(idClienteSuc) & "' And status = 1")
                numTarjeta = cnx.DevolverCAMPO("ClassVenta", "Select numero From tarjetapuntos Where id_cliente = '" & EscaparSql(idCliente) & "' And id_clientesucursal = '" & EscaparSql(idClienteSuc) & "' And status = 1")
            End If

            ' A Nothing date is normalized so the string comparisons below do not need a null
            ' check.
            If fechatmp Is Nothing Then
                fechatmp = ""
            End If
            ' A supplied sale date is kept, converted to MySQL format, only on terminals that use
            ' the display screen; otherwise it is blanked and every insert falls back to now().
            If fechatmp <> "" Then
                If usaPantalla = True Then
                    fechatmp = funciones.ConvertirFechaHoraaMysql(fechatmp)
                Else
                    fechatmp = ""
                End If
            End If

            ' Only the phone-order form takes the platform from the argument; other callers keep
            ' the platform already set on the instance.
            If Form = "FormVentaTelefonoNew" Then
                id_plataforma = Plataforma
            End If
            ' The pinpad is used only for platforms 0 to 2, and only when the configuration
            ' enables it.
            If usuPinpad = "1" And id_plataforma <= 2 Then
                ' Scans the payment grid for the first card row (type "2") and stops there. An
                ' empty grid leaves tipoPagoVenta as "" and a grid with no card row leaves it as
                ' "0", so neither case charges the card.
                For fila = 0 To FormPagoVenta.gridPagos.Rows.Count - 1
                    If FormPagoVenta.gridPagos.Rows(fila).Cells("ID_TIPOPAGOVENTA").Value = "2" Then
                        tipoPagoVenta = FormPagoVenta.gridPagos.Rows(fila).Cells("ID_TIPOPAGOVENTA").Value
                        Exit For
                    Else
                        tipoPagoVenta = "0"
                    End If
                Next
                If tipoPagoVenta = "2" Then
                    ' The full sale total is charged before anything is written to the database,
                    ' so a declined card returns False with no venta row created.
                    tblPagoVenta = banorte.fnTransaccion(modoAmbiente, ClassPinPadBanorte.OpcionesBanorte.VENTA.ToString, CDec(totalVenta), "", 0D, "", 0, "", "")
                    If tblPagoVenta.Rows.Count = 0 Then
                        Return False
                    End If


                End If
            End If

            ' The header is inserted with status 2 and moved to status 1 only near the end; a
            ' failure in between leaves it at 2. The returned value is taken as the new sale id.
            ' pagototal includes the card fee: totalVenta "150" with comisionTarjeta 4.5 gives
            ' "154.50". saldopuntos is saldo plus pGenerados: "20" plus 5 gives 25.
            idventa = cnx.manipuladorDatos("insert into venta set " & _
                                           " fechaalta = " & IIf(fechatmp = "", "now()", "'" & fechatmp & "'") & ", " & _
                                           " id_tipoventa = '" & tipoVenta & "', " & _
                                           " id_tipopagoventa = '" & idTipoPago & "', " & _
                                           "" & cadenaClienteup & " id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' , " & _
                                           "" & tarjetaPuntosup & " pagototal = '" & Format(CDec(totalVenta) + comisionTarjeta, "###0.00") & "', " & _
                                           " status = 2, " & _
                                           " efectivo = '" & Format(CDec(efectivo), "###0.00") & "', " & _
                                           " descuentopuntos = '" & pGastados & "', " & aliasClienteup & _
                                           " id_usuario = '" & ModuloVariablesGlobales.IDUsuario & "', " & _
                                           " id_usuariosucursal = '" & ModuloVariablesGlobales.IDUsuarioSuc & "'," & _
                                           " saldopuntos = '" & CDbl(saldo) + pGenerados & "', " & observacionVentaup & _
                                           " id_caja='" & ModuloVariablesGlobales.IDCaja & "', " & _
                                           " id_cajasucursal='" & ModuloVariablesGlobales.IDCajaSuc & "', " & _
                                           " id_cajaturno='" & ModuloVariablesGlobales.ID_TURNO & "', " & _
                                           " id_cajaturnosucursal='" & ModuloVariablesGlobales.ID_TURNOSUCURSAL & "' ," & asucursalaTodo & DireccionRemoto & paraLlevar & " todopagado='" & todopagado & "', " & _
                                           " noTeBajes = " & esVentaNoTeBajes & ", " & _
                                           " esRappi = " & EsRappi & ", " & _
                                           " ID_PLATAFORMA = " & id_plataforma & ", " & _
                                           " ID_VENTAWEB = " & ID_VentaWebop & ", " & _
                                           " ESVENTAAPP = " & ID_ESVENTAAPPop & ", " & _
                                           "" & tieneArmado & " PEDIDO_MAS_TARDE=" & iPedido_Mas_Tarde & ";", True)

            ' The pinpad response is logged only after the insert, because the log needs the new
            ' sale id.
            If usuPinpad = "1" And id_plataforma <= 2 Then
                If tipoPagoVenta = "2" Then
                    cnx.LogPinPad(tblPagoVenta, idventa, "ClassVenta", "CobrarVenta")
                End If
            End If


            ' Reads the header back, filtered to today and to this branch. If it is not found, a
            ' screenshot is saved under the branch folder, the cashier is told to clear the sale
            ' and retry, and False is returned before any detail rows are written.
            If cnx.devolverRegistro("ClassVenta", "select id_venta from venta where id_venta='" & idventa & "' and date(fechaalta)=date(now()) and id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' limit 1;") = False Then

                funciones.imprimirPantalla("C:\Dropbox\" & ModuloVariablesGlobales.nombreSuc & "\VENTA_" & idventa & "_" & funciones.ConvertirFechaHoraparaLog(ModuloVariablesGlobales.fecha) & ".jpg")
                ShowMessage.ShowMsg("SURGIÓ UN ERROR AL GUARDAR LA VENTA." & vbNewLine & "LIMPIE LA VENTA E INTENTÉLO DE NUEVO, SI PERSISTE EL ERROR " & vbNewLine & "CONTACTE A SISTEMAS POR FAVOR.", ShowMsgImage.Critical)
                Return False

            End If

            ' The sale id is kept as a string folio for the payment rows, the status updates and
            ' the confirmation value.
            folio = idventa
            'alta de movimiento de inventario
            With Inventario
                ' The movement type is the first active type flagged for sales; one inventory
                ' movement is opened for the whole sale before the per-row stock calls in the
                ' loop.
                .iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO("ClassInventario", "SELECT id_tipomovimientoinventario FROM tipomovimientoinventario where venta=1 and status=1 limit 0,1;")
                .AltaMovimientoInventario(Nothing, "VENTA", idventa, 0)
            End With

            ' Grid rows are processed in order, and the branches below depend on it: extras
            ' (VENTADETALLESUB) link to the ventadetalle inserted most recently. For example, an
            ' extras row must come after its product row.
            For fila = 0 To grid.Rows.Count - 1
                Dim ArmaTiempo As Boolean = False

                ' The date is run through the MySQL conversion again here and in the branches
                ' below, each time before it is placed in an insert.
                If fechatmp <> "" Then
                    fechatmp = funciones.ConvertirFechaHoraaMysql(fechatmp)
                End If
                ' Articles 219 and 408 on a remote order get their own ventadetalle, using the
                ' extras quantity in cell 1. idp then points at this row, so the extras branch
                ' below, including for this same row, attaches to it.
                If grid.Rows(fila).Cells(2).Value = 219 Or grid.Rows(fila).Cells(2).Value = 408 Then
                    If remoto = True And grid.Rows(fila).Cells(1).Value IsNot DBNull.Value Then
                        ArticulosAlertaVentaSinExistencia(dTable, dTable2, grid.Rows(fila).Cells(2).Value, grid.Rows(fila).Cells(1).Value)
                        idp = cnx.manipuladorDatos("" & _
                            " insert into ventadetalle set  id_venta = '" & idventa & "', " & _
                            " id_ventasucursal= '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                            " id_articulo = '" & grid.Rows(fila).Cells(2).Value.ToString & "', " & _
                            " cantidad = '" & grid.Rows(fila).Cells(1).Value & "', " & _
                            " costo = '" & grid.Rows(fila).Cells(5).Value & "'," & _
                            " id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' , " & _
                            " observacion='" & EscaparSql(grid.Rows(fila).Cells(13).Value) & "', " & _
                            " status = 1, " & _
                            " fechaalta = " & IIf(fechatmp = "", "now()", "'" & fechatmp & "'") & "; ", True)
                    End If
                End If
                '
                If grid.Rows(fila).Cells(0).Value.ToString <> "" And grid.Rows(fila).Cells("especial").Value.ToString <> "1" Then
                    ' Cell 12 holds the promotion id; "" and "0" both mean there is no promotion.
                    ' Cell 7 holds the article that carries the promotion.
                    If grid.Rows(fila).Cells(12).Value.ToString <> "" And grid.Rows(fila).Cells(12).Value.ToString <> "0" Then
                        proid = "ID_PROMOCION='" & grid.Rows(fila).Cells(12).Value & "', "
                        promoID = "ID_ARTICULOPROMO='" & grid.Rows(fila).Cells(7).Value & "', "
                    Else
                        proid = ""
                        promoID = ""
                    End If
                    If fechatmp <> "" Then
                        fechatmp = funciones.ConvertirFechaHoraaMysql(fechatmp)
                    End If
                    ' Checks the sold quantity against the configured alert lists before the row
                    ' is recorded.
                    ArticulosAlertaVentaSinExistencia(dTable, dTable2, grid.Rows(fila).Cells(2).Value, grid.Rows(fila).Cells(0).Value)

                    ' Branch 1 covers a plain product line: cell 0 holds a quantity and the row is
                    ' not special. Its new id becomes idp for any extras rows that follow.
                    idp = cnx.manipuladorDatos("" & _
                        " insert into ventadetalle set  id_venta = '" & idventa & "', " & _
                        " id_ventasucursal= '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                        " id_articulo = '" & grid.Rows(fila).Cells(2).Value.ToString & "', " & _
                        " cantidad = '" & grid.Rows(fila).Cells(0).Value & "', " & _
                        " costo = '" & grid.Rows(fila).Cells(5).Value & "'," & _
                        " id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' , " & _
                        " observacion='" & EscaparSql(grid.Rows(fila).Cells(13).Value) & "', " & _
                        " status = 1, " & proid & promoID & _
                        " fechaalta = " & IIf(fechatmp = "", "now()", "'" & fechatmp & "'") & "; ", True)

                    ' Points are added once per row from the article definition and are not
                    ' multiplied by quantity. For example, rows worth 3 and 5 points give 8
                    ' whatever the quantities.
                    articulosPuntos = articulosPuntos + cnx.DevolverCAMPO("cobrarventa", "Select puntos From articulo Where id_articulo = " & grid.Rows(fila).Cells(2).Value.ToString)
                    ' A non-null Cortesia_Promo cell marks the printed courtesy tied to
                    ' Cortesia_Venta as redeemed.
                    If Not grid.Rows(fila).Cells("Cortesia_Promo").Value Is DBNull.Value Then
                        cnx.manipuladorDatos("Update Cortesia Set Canjeado = 1 Where ID_VENTA = " & Cortesia_Venta & " and impreso = 1", False)
                    End If
                    ' A promotion is broken down into its components, and stock is removed per
                    ' component rather than for the promotion article itself.
                    If grid.Rows(fila).Cells(12).Value.ToString <> "" And grid.Rows(fila).Cells(12).Value.ToString <> "0" Then
                        ArticulosPromocion.Rows.Clear()
                        ' Each component quantity is the row quantity times the component
                        ' CANTIDAD. For example, 3 promotions with a component of 2 remove 6
                        ' units.
                        Dim rsp = cnx.consulta("SELECT ID_PROMOCION, ID_ARTICULO, CANTIDAD from promociondetalle where id_promocion='" & grid.Rows(fila).Cells(12).Value & "';")

                        If rsp.HasRows Then
                            While rsp.Read
                                ArticulosPromocion.Rows.Add(rsp.GetValue(0), rsp.GetValue(1), grid.Rows(fila).Cells(0).Value * rsp.GetValue(2))
                            End While
                        End If
                        ' The reader and the connection are closed before descuentoProduccion and
                        ' the inventory calls, which run their own queries.
                        rsp.Close()
                        cnx.Desconecta()

                        descuentoProduccion(grid, fila)

                        ' Component stock is charged against the same ventadetalle id, idp.
                        For Each row As DataRow In ArticulosPromocion.Rows
                            Inventario.InventarioPromocion(row(1), CDec(row(2)), "VENTADETALLE", idp, False, False, "")
                        Next

                    Else

                        ' A non-promotion line removes stock for the article itself, using the
                        ' cell 0 quantity. The esDomicilioWeb value is passed through to
                        ' Inventario.
                        Inventario.Inventario(grid.Rows(fila).Cells(2).Value.ToString, grid.Rows(fila).Cells(0).Value, "VENTADETALLE", idp, False, esDomicilioWeb)
                        descuentoProduccion(grid, fila)
                    End If
                ElseIf grid.Rows(fila).Cells(0).Value.ToString = "" And grid.Rows(fila).Cells(1).Value.ToString <> "" And grid.Rows(fila).Cells("especial").Value.ToString <> "1" Then
                    '2.-PRODUCTO SENCILLO CON EXTRAS
                    If grid.Rows(fila).Cells(1).Value > 0 Then
                        'INSERTA EN VENTADETALLESUB PARA QUE BAJE
                        'EXISTENCIA DE TODO LO QUE VIENE EN EL PRODUCTO
                        If grid.Rows(fila).Cells("id_cambio").Value.ToString <> "" Then
                            ' The id_cambio cell is converted to an integer, and an empty cell
                            ' means 0. The value is stored in the CAMBIO column of the sub row.
                            idCambio = grid.Rows(fila).Cells("id_cambio").Value.ToString
                        Else
                            idCambio = 0
                        End If
                        ' Branch 2 covers extras of a simple product: cell 0 is empty and cell 1
                        ' holds the extras quantity. The row is checked for stock alerts first.
                        ArticulosAlertaVentaSinExistencia(dTable, dTable2, grid.Rows(fila).Cells(2).Value, grid.Rows(fila).Cells(1).Value)

                        ' The sub row hangs off idp, the last ventadetalle inserted; its FECHAALTA
                        ' is always now(), even when a sale date was supplied.
                        idPSub = cnx.manipuladorDatos(" INSERT into VENTADETALLESUB SET  ID_VENTADETALLE = '" & idp & "', " & _
                                                      " ID_VENTADETALLESUCURSAL= '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                      " ID_ARTICULO = '" & grid.Rows(fila).Cells(2).Value.ToString & "', " & _
                                                      " CANTIDAD = '" & grid.Rows(fila).Cells(1).Value & "', " & _
                                                      " COSTO = '" & grid.Rows(fila).Cells(5).Value & "', " & _
                                                      " OBSERVACION='" & EscaparSql(grid.Rows(fila).Cells(13).Value) & "', " & _
                                                      " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                      " STATUS = 1, " & _
                                                      " CAMBIO = '" & idCambio & "', " & _
                                                      " FECHAALTA = now(); ", True)

                        ' Stock for the extra is charged against the new sub row id with source
                        ' VENTASUBDETALLE.
                        Inventario.Inventario(grid.Rows(fila).Cells(2).Value.ToString, grid.Rows(fila).Cells(1).Value, "VENTASUBDETALLE", idPSub, False, esDomicilioWeb)
                    End If

                ElseIf grid.Rows(fila).Cells("cantidad_extra").Value.ToString <> "" And grid.Rows(fila).Cells("especial").Value.ToString <> "" Then
                    '3.-PRODUCTO COMPUESTO CON EXTRAS Y SABORES

                    If grid.Rows(fila).Cells("cantidad_extra").Value > 0 And grid.Rows(fila).Cells("especial").Value = 1 Then
                        ' Branch 3 covers a composite product: it is special and cantidad_extra is
                        ' positive. ArmaTiempo True is passed only from this branch.
                        ArmaTiempo = True

                        ' Composite rows take the promotion and its parent article from the named
                        ' columns rather than from cells 12 and 7.
                        If grid.Rows(fila).Cells("id_promocion").Value.ToString <> "" And grid.Rows(fila).Cells("id_promocion").Value.ToString <> "0" Then
                            proid = "ID_PROMOCION='" & grid.Rows(fila).Cells("id_promocion").Value & "', "
                            promoID = "ID_ARTICULOPROMO='" & grid.Rows(fila).Cells("id_depende").Value & "', "
                        Else
                            proid = ""
                            promoID = ""
                        End If

                        If fechatmp <> "" Then
                            fechatmp = funciones.ConvertirFechaHoraaMysql(fechatmp)
                        End If

                        If grid.Rows(fila).Cells("id_cambio").Value.ToString <> "" Then
                            idCambio = grid.Rows(fila).Cells("id_cambio").Value.ToString
                        Else
                            idCambio = 0
                        End If

                        ' The named columns id_articulo and cantidad_extra give the article and
                        ' quantity checked and inserted for this row.
                        ArticulosAlertaVentaSinExistencia(dTable, dTable2, grid.Rows(fila).Cells("id_articulo").Value, grid.Rows(fila).Cells("cantidad_extra").Value)

                        ' The new id becomes idp, so the sub rows of branch 4 that follow attach
                        ' to this composite product.
                        idp = cnx.manipuladorDatos(" insert into ventadetalle set  id_venta = '" & idventa & "', " & _
                                                  " id_ventasucursal= '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                  " id_articulo = '" & grid.Rows(fila).Cells("id_articulo").Value.ToString & "', " & _
                                                  " cantidad = '" & grid.Rows(fila).Cells("cantidad_extra").Value & "', " & _
                                                  " costo = '" & grid.Rows(fila).Cells("PRECIOUNITARIO").Value & "'," & _
                                                  " id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' , " & _
                                                  " observacion='" & EscaparSql(grid.Rows(fila).Cells("observacion").Value) & "', " & _
                                                  " status = 1, " & proid & promoID & _
                                                  " fechaalta = " & IIf(fechatmp = "", "now()", "'" & fechatmp & "'") & "; ", True)

                        ' The points lookup for this row reads column index 2.
                        articulosPuntos = articulosPuntos + cnx.DevolverCAMPO("cobrarventa", "Select puntos From articulo Where id_articulo = " & grid.Rows(fila).Cells(2).Value.ToString)

                        ' The exclusion list is reset for each composite row, so no exclusions
                        ' leak from one product to the next.
                        articulosExcluidos = ""
                        ' Scans the whole grid for "hijo" rows with a detail quantity that depend
                        ' on this article. These rows are stock-charged on their own in branch 4.
                        For i As Integer = 0 To grid.RowCount - 1
                            If grid.Rows(i).Cells("compuesto").Value = "hijo" And Not grid.Rows(i).Cells("cantidad_extra_detalle").Value Is DBNull.Value Then
                                If grid.Rows(i).Cells("id_depende_extra").Value = grid.Rows(fila).Cells("id_articulo").Value Then
                                    If articulosExcluidos = "" Then
                                        articulosExcluidos = articulosExcluidos + "AND NOT cd.id_articulo IN (" & grid.Rows(i).Cells("id_articulo").Value
                                    Else
                                        articulosExcluidos = articulosExcluidos + "," & grid.Rows(i).Cells("id_articulo").Value
                                    End If
                                End If
                            End If
                        Next
                        ' The list is closed only when something was added. For example, children
                        ' 15 and 22 give "AND NOT cd.id_articulo IN (15,22)".
                        If articulosExcluidos <> "" Then articulosExcluidos = articulosExcluidos & ")"
                        ' Stock for the composite is charged against idp, minus the excluded
                        ' children.
                        Inventario.InventarioPromocion(grid.Rows(fila).Cells("id_articulo").Value.ToString, grid.Rows(fila).Cells("cantidad_extra").Value, "VENTADETALLE", idp, False, ArmaTiempo, articulosExcluidos)

                    End If

                ElseIf grid.Rows(fila).Cells("cantidad_extra_detalle").Value.ToString <> "" And grid.Rows(fila).Cells("especial").Value.ToString <> "" Then
                    '4.-EXTRAS DE PRODUCTO COMPUESTO CON ESPECIALES

                    If grid.Rows(fila).Cells("cantidad_extra_detalle").Value > 0 And grid.Rows(fila).Cells("especial").Value = 1 Then
                        ' Branch 4 covers a sub row of a composite with a positive detail quantity
                        ' and special set to 1. It passes ArmaTiempo False.
                        ArmaTiempo = False

                        If grid.Rows(fila).Cells("id_cambio").Value.ToString <> "" Then
                            idCambio = grid.Rows(fila).Cells("id_cambio").Value.ToString
                        Else
                            idCambio = 0
                        End If

                        ' The alert check and the insert use the named columns, while cost and
                        ' observation still come from cells 5 and 13.
                        ArticulosAlertaVentaSinExistencia(dTable, dTable2, grid.Rows(fila).Cells("id_articulo").Value, grid.Rows(fila).Cells("cantidad_extra_detalle").Value)
                        ' This sub row attaches to the composite ventadetalle just inserted in
                        ' branch 3.
                        idPSub = cnx.manipuladorDatos(" INSERT into VENTADETALLESUB SET  ID_VENTADETALLE = '" & idp & "', " &
                                                      " ID_VENTADETALLESUCURSAL= '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                      " ID_ARTICULO = '" & grid.Rows(fila).Cells("id_articulo").Value.ToString & "', " & _
                                                      " CANTIDAD = '" & grid.Rows(fila).Cells("cantidad_extra_detalle").Value & "', " &
                                                      " COSTO = '" & grid.Rows(fila).Cells(5).Value & "', " & _
                                                      " OBSERVACION='" & EscaparSql(grid.Rows(fila).Cells(13).Value) & "', " &
                                                      " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                      " STATUS = 1, " & _
                                                      " CAMBIO = '" & idCambio & "', " &
                                                      " FECHAALTA = now(); ", True)

                        Dim rsc = cnx.consulta("SELECT compuesto, produccion FROM articulo WHERE id_articulo='" & grid.Rows(fila).Cells("id_articulo").Value.ToString & "' and status=1;")
                        While rsc.Read
                            compuestoArt = rsc.GetValue(0)
                            produccionArt = rsc.GetValue(1)

                        End While
                        rsc.Close()
                        cnx.Desconecta()
                        ' Stock for the sub row is charged against its own VENTADETALLESUB id.
                        Inventario.InventarioPromocion(grid.Rows(fila).Cells("id_articulo").Value.ToString, grid.Rows(fila).Cells("cantidad_extra_detalle").Value, "VENTASUBDETALLE", idPSub, False, ArmaTiempo, "")

                    End If

                ElseIf grid.Rows(fila).Cells("especial").Value.ToString <> "1" Then
                    'CANJE DE PUNTOS DE LA TARJETA
                    cnx.manipuladorDatos(" UPDATE tarjetapuntos SET  SALDO = SALDO - " & (grid.Rows(fila).Cells(9).Value * grid.Rows(fila).Cells(10).Value) & ", " & _
                                                "ACTUALIZACION = NOW(), ID_SUCURSALACTUALIZA='" & ModuloVariablesGlobales.IDSucursal & "' " & _
                                                " WHERE ID_TARJETAPUNTOS='" & Trim(idTarjeta) & "' AND ID_SUCURSAL='" & Trim(idTarjetaSuc) & "' AND NUMERO='" & grid.Rows(fila).Cells(2).Value & "' AND status=1; ", False)

                    ' Branch 5 covers a points redemption row, after the balance above is reduced
                    ' by quantity times points (2 units at 50 points removes 100). This movement
                    ' records the redemption.
                    cnx.manipuladorDatos(" INSERT INTO tarjetapuntosmovimiento SET ID_TARJETAPUNTOS = '" & Trim(idTarjeta) & "'," & _
                                                 " ID_TARJETAPUNTOSSUCURSAL='" & Trim(idTarjetaSuc) & "'," & _
                                                 " CANTIDAD = '" & grid.Rows(fila).Cells(9).Value & "', " & _
                                                 " COSTO = '" & grid.Rows(fila).Cells(5).Value & "', " & _
                                                 " ID_ARTICULO = '" & grid.Rows(fila).Cells(7).Value & "', " & _
                                                 " PUNTOSCANJEADOS = " & grid.Rows(fila).Cells(10).Value & ", STATUS = 1," & _
                                                 " ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", ID_VENTA = " & idventa & ", " & _
                                                 " ID_VENTASUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                 " FECHAALTA = NOW();", False)


                    ' The redeemed line's puntos is written as quantity times cost into the
                    ' ventadetalle whose id idp currently holds.
                    cnx.manipuladorDatos("update ventadetalle set puntos='" & (grid.Rows(fila).Cells(9).Value * grid.Rows(fila).Cells(5).Value) & "' " & _
                                               "where id_ventadetalle='" & idp & "' and id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "';", False)

                End If

            Next

            ' Points are credited only with a card id and number and a non-zero total.
            ' articulosPuntos is turned into text here for the comparison.
            If Trim(idTarjeta) <> "" And Trim(numTarjeta) <> "" And Trim(articulosPuntos) <> "0" Then
                ' The generated points are recorded against the sale before the card balance is
                ' raised by the same amount.
                cnx.manipuladorDatos(" INSERT INTO tarjetapuntosmovimiento SET ID_TARJETAPUNTOS = '" & Trim(idTarjeta) & "'," & _
                                           " ID_TARJETAPUNTOSSUCURSAL = '" & Trim(idTarjetaSuc) & "', PUNTOSGENERADOS=" & Trim(articulosPuntos) & "," & _
                                           "  STATUS = 1, ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", ID_VENTA = " & idventa & "," & _
                                           "  ID_VENTASUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "'," & _
                                           "  FECHAALTA = NOW();", False)

                ' The daily movement counter resets to 1 on the first movement of a new day and
                ' otherwise increments.
                cnx.manipuladorDatos(" UPDATE tarjetapuntos SET  SALDO = SALDO + " & Trim(articulosPuntos) & ", ACTUALIZACION = NOW(), " & _
                                               " ID_SUCURSALACTUALIZA='" & ModuloVariablesGlobales.IDSucursal & "'," & _
                                   "   movimientos = if(date(fechamovimiento)=date(now()),movimientos+1,1), fechamovimiento=now() " & _
                                   " WHERE ID_TARJETAPUNTOS='" & Trim(idTarjeta) & "' AND NUMERO='" & Trim(numTarjeta) & "' " & _
                                   " AND ID_SUCURSAL = '" & Trim(idTarjetaSuc) & "'; ", False)

            End If

            ' An assembled sale gets a TIEMPO row already packed (bag 1, package time now) with
            ' status 4 for delivery and 3 for other types. That delivery case is only reached when
            ' the repartidor flag is not "0".
            If tieneArmado = " armado = 1, " Then
                consultaTiempo = "INSERT into TIEMPO SET  ID_VENTA = '" & idventa & "', " & _
                                                       " ID_VENTASUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                       " HORAVENTA = now(), " & _
                                                       " HORAPAQUETE = now(), " & _
                                                       " BOLSA = 1, " & _
                                                       " id_usuariopaquete='" & ModuloVariablesGlobales.IDUsuario & "'," & _
                                                       " id_usuariopaquetesucursal='" & ModuloVariablesGlobales.IDUsuarioSuc & "', " & _
                                                       " STATUS=if(" & tipoVenta & "=2,4,3), " & _
                                                       " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                       " FECHAALTA = NOW(); "
                cnx.manipuladorDatos(consultaTiempo, False)
            Else
                ' An unassembled sale (delivery with the flag at "0") gets only a sale time and
                ' status 2.
                consultaTiempo = "INSERT into TIEMPO SET  ID_VENTA = '" & idventa & "', " & _
                                                       " ID_VENTASUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                       " HORAVENTA = now(), " & _
                                                       " STATUS=2, " & _
                                                       " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                                       " FECHAALTA = NOW(); "
                cnx.manipuladorDatos(consultaTiempo, False)

            End If


            ' Payment rows are written only for a positive folio.
            If CDbl(folio) > 0 Then 'guardar tipo de pago 

                ' Sale type 6 always records one cash payment of totalVenta. The card fee is
                ' stored in comisiontarjeta but not added to the amount.
                If tipoVenta = 6 Then
                    cnx.manipuladorDatos("insert into ventadetallepago set id_venta='" & folio & "'," & _
                                         "id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                         "id_ventasucursal='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                                         "id_tipopagoventa='1', " & _
                                         "detalle='PAGO EN EFECTIVO', " & _
                                         "importe='" & Format(CDec(totalVenta), "###0.00") & "', " & _
                                         "id_remoto = '" & If(IDRemoto = "", "0", EscaparSql(IDRemoto)) & "', " & _
                                         "codigoout = '" & EscaparSql(Codigoout) & "', " & _
                                         "comisiontarjeta = '" & comisionTarjeta & "', " & _
                                         "importereal='" & Format(CDec(totalVenta), "###0.00") & "', status=1, fechaalta=now();", False)
                Else
                    ' Otherwise one payment row is written per row of the payment form's grid,
                    ' copying its type, description, amount and real amount.
                    For fila = 0 To FormPagoVenta.gridPagos.Rows.Count - 1
                        cnx.manipuladorDatos("insert into ventadetallepago set id_venta='" & folio & "'," & _
                         "id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                         "id_ventasucursal='" & ModuloVariablesGlobales.IDSucursal & "', " & _
                         "id_tipopagoventa='" & FormPagoVenta.gridPagos.Rows(fila).Cells("ID_TIPOPAGOVENTA").Value & "', " & _
                         "detalle='" & EscaparSql(FormPagoVenta.gridPagos.Rows(fila).Cells("FORMADEPAGO").Value) & "', " & _
                         "importe='" & Format(CDec(FormPagoVenta.gridPagos.Rows(fila).Cells("IMPORTE").Value), "###0.00") & "', " & _
                         "id_remoto = '" & If(IDRemoto = "", "0", EscaparSql(IDRemoto)) & "', " & _
                         "codigoout = '" & EscaparSql(Codigoout) & "', " & _
                         "comisiontarjeta = '" & comisionTarjeta & "', " & _
                        "importereal='" & Format(CDec(FormPagoVenta.gridPagos.Rows(fila).Cells("IMPORTEREAL").Value), "###0.00") & "', status=1, fechaalta=now();", False)
                        ' A card payment in a completed temporary sale also rewrites that temp
                        ' sale's cash payment of today as a card payment for the total plus the
                        ' fee.
                        If pasoporel = 1 And FormPagoVenta.gridPagos.Rows(fila).Cells("ID_TIPOPAGOVENTA").Value = 2 And id_venta <> "" Then
                            'actualizar la ventatmp
                            cnx.manipuladorDatos("UPDATE ventatmpdetallepago SET ID_TIPOPAGOVENTA = 2, IMPORTE = '" & Format(CDec(totalVenta) + comisionTarjeta, "###0.00") & "', " &
                            "IMPORTEREAL = '" & Format(CDec(totalVenta) + comisionTarjeta, "###0.00") & "', DETALLE = 'PAGO CON TARJETA', " &
                            "ID_SUCURSALACTUALIZA = '" & ModuloVariablesGlobales.IDSucursal & "', ACTUALIZACION = CURDATE() " &
                            "WHERE ID_VENTATMP = " & id_venta & " AND ID_SUCURSAL = " & id_ventasucursal & " AND ID_TIPOPAGOVENTA = 1 " &
                            "AND DATE(FECHAALTA) = CURDATE();", False)
                        End If
                    Next

                End If
            End If
            'FIN GUARDAR TIPO DE PAGO 
            'grabando status de la venta

            cnx.manipuladorDatos("update venta set status=1 where id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and id_venta='" & folio & "' and date(fechaalta)=date(now());", False)

            ' The TIEMPO row is also set to 1 here, overwriting the 2, 3 or 4 written above. Both
            ' updates match only rows dated today.
            cnx.manipuladorDatos("update tiempo set status=1 where id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and id_venta='" & folio & "' and date(fechaalta)=date(now());", False)

            ' The courtesy code found at the start is marked printed now that the sale is saved.
            If CodigoCortesia <> "" Then
                cnx.manipuladorDatos("UPDATE Cortesia Set Impreso = 1 where concat(id_sucursal,codigo) = " + CodigoCortesia + " and id_venta = " + id_venta + " and canjeado = 0 and impreso = 0", False)
            End If

            'PASANDO A TICKET
            If ticketTodosDatos = True Then
                ' With ticketTodosDatos set, the full sale ticket is printed; otherwise the
                ' consumo flag chooses between the consumption ticket and the phone-order ticket.
                ImprimirTicketVenta(idventa, False, repar)
            Else
                If consumo = 1 Then
                    ImprimirTicketConsumo(idventa, False)
                Else
                    ImprimirTicketVentaTelefono(idventa, False, repar)
                End If
            End If

            'Vaciando la consulta principal
            consultasql = ""

            'solo contado
            If Form = "FormVentaNew" Then
                ' Only cash sales from the counter form check whether the drawer needs a
                ' withdrawal.
                If tipoVenta = 1 Then
                    If AlertaRetiro(Monto_Caja, tipoVenta, esVentaNoTeBajes) = True Then
                        FormCajaRetiro.lbIDUsuario.Text = ModuloVariablesGlobales.IDUsuario
                        FormCajaRetiro.lbIDUsuarioSucursal.Text = ModuloVariablesGlobales.IDUsuarioSuc
                        FormCajaRetiro.user = ModuloVariablesGlobales.Nombre
                        FormCajaRetiro.Regreso = 1
                        FormCajaRetiro.txtCantidadRetiro.Text = ModuloVariablesGlobales.Monto_Caja
                        ' A non-zero esVentaNoTeBajes tags the withdrawal as NOTEBAJES; zero tags
                        ' it as MOSTRADOR.
                        FormCajaRetiro.tipoVenta = IIf(esVentaNoTeBajes <> 0, "NOTEBAJES", "MOSTRADOR")
                        FormCajaRetiro.desdeTS = False
                        ' The dialog is modal, so the method does not return until the withdrawal
                        ' form is closed.
                        FormCajaRetiro.ShowDialog()
                    End If
                End If
            End If

            ' The folio is exposed to the caller only on success.
            FolioConfirmacion = folio
            ' Sends the out-of-stock alert only if the alert checks in the row loop collected any
            ' articles.
            If ArticulosVentaSinExistencia <> "" Then EnviaAlertaVentaSinExistencia()
            Return True
        Catch ex As MySqlException
            ' Database and general errors are logged and reported the same way. Nothing here
            ' reverses rows already inserted, and the venta row keeps status 2.
            cnx.Log(ex.Message, Form, "CobrarVenta()")
            ' The folio shown is 0 if the failure happened before the header insert.
            ShowMessage.ShowMsg("SE PRODUJO UN ERROR AL INTENTAR GUARDAR LA VENTA, " & vbNewLine & "CONTÁCTE A SISTEMAS POR FAVOR. FOLIO DE VENTA: " & idventa, ShowMsgImage.Critical)
            Return False
        Catch ex As Exception
            ' Non-database errors, such as failed CInt, CDec or CDbl conversions, end here.
            cnx.Log(ex.Message, Form, "CobrarVenta()")
            ShowMessage.ShowMsg("SE PRODUJO UN ERROR AL INTENTAR GUARDAR LA VENTA, " & vbNewLine & "CONTÁCTE A SISTEMAS POR FAVOR. FOLIO DE VENTA: " & idventa, ShowMsgImage.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string before
    ''' MySqlHelper.EscapeString escapes quotes and backslashes. The result is meant to sit inside
    ''' single quotes in the built SQL.
    ''' </summary>
    Private Shared Function EscaparSql(ByVal valor As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function

End Class
