' Sets up and fills the physical inventory capture screen for the current branch and date, and
' routes saving through validation. On Load a grid search is attached to the article text box. On
' Shown the daily attempt counter is loaded, the day's scope is chosen (all articles, or only
' those of the daily inventory type), and gridInventarioFisico is filled from one of two queries:
' the article catalog when nothing was captured today, or today's INVENTARIOFISICO rows when
' something was. Both paths add rows in the same column order and then recalculate totals. The
' flags existe, contadorInvFisico and iIntentosMax are set here and used when saving.
Imports MySql.Data.MySqlClient
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    Private WithEvents mClassArticuloPedido As BusquedaGrid 'CREADOR DE LPUSQUEDAS TIPO DATAGRIDVIEW

    ''' <summary>
    ''' The search helper is built on Load, which runs before Shown, so it is ready when the form
    ''' first appears.
    ''' </summary>
    Private Sub FormMovimientoInventarioSalida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticuloPedido = New BusquedaGrid
        With mClassArticuloPedido
            .Iniciar(txtArticuloPedido, DataGridBusquedaCodigoDetalle)
            .AltoLista = 400 '-> Alto de la Lista del DataGrid 
            .ColumnaDefault = 1 '-> Columna que se regresara, 0=Primer Columna, 1=Segunda columna, n=columna n
            .ShowToolTip = False '-> Mostrar Globos informativos  
            .ShowDialog = True
            .Forma = 13
        End With
    End Sub

    ''' <summary>
    ''' The configuration value holds three comma-separated fields: date, attempts used and maximum
    ''' attempts. If the stored date is today, the count and maximum are read as they are. Otherwise
    ''' the row is rewritten with CURDATE, a count of 0 and the old maximum, then read back. For
    ''' example, an older date with count 3 and maximum 5 becomes today's date with 0 and 5, giving
    ''' contadorInvFisico = 0 and iIntentosMax = 5.
    ''' </summary>
    Private Sub iniciarContadorIntentos()
        Try
            Dim _resultado As String = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION LIKE 'CONTADOR INTENTOS INVENTARIO FISICO';")
            ' A value with fewer than three fields causes an index error below, which the general
            ' Exception handler catches.
            Dim _divContador As String() = _resultado.Split(CChar(","))
            If _divContador(0) = funciones.ConvertirFechaaMysql(DateTime.Now) Then
                contadorInvFisico = CInt(_divContador(1))
                iIntentosMax = CInt(_divContador(2))
            Else
                cnx.manipuladorDatos("UPDATE CONFIGURACIONESAUDITORIA SET VALOR=CONCAT(CURDATE(), ',0', '," & _divContador(2) & "') WHERE CONFIGURACION LIKE 'CONTADOR INTENTOS INVENTARIO FISICO';", False)
                ' Reading the row back takes the values from what was actually stored, not from
                ' the local variables.
                _resultado = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION LIKE 'CONTADOR INTENTOS INVENTARIO FISICO';")
                _divContador = _resultado.Split(CChar(","))
                contadorInvFisico = CInt(_divContador(1))
                iIntentosMax = Int(_divContador(2))
            End If
        Catch ex As MySqlException
            ShowMsg("ERROR AL CONSULTAR EL CONTADOR DE INTENTOS.")
            cnx.Log(ex.Message, Name, "iniciarContadorIntentos()")
        Catch ex As Exception
            ShowMsg("ERROR AL INICIAR EL CONTADOR DE INTENTOS.")
            cnx.Log(ex.Message, Name, "iniciarContadorIntentos()")
        End Try
    End Sub

    Private Sub FormMovimientoInventarioSalida_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim bInventarioCapturado As Boolean = False
        Dim bInventarioEnviado As Boolean = False
        Dim noDiainvSemana As String = ""
        ' This default is kept when the configured day is not numeric; it is compared with MySQL
        ' %w, which runs from 0 for Sunday to 6 for Saturday.
        Dim diaSemana As String = "4"
        Dim DtSQL As New DataTable
        Dim dr As MySqlDataReader

        Try
            iniciarContadorIntentos()
            fechaLocal = funciones.ConvertirFechaaMysql(ModuloVariablesGlobales.fecha)
            diaSemana = cnx.DevolverCAMPO(Name, "select valor from configuracionesauditoria where configuracion='diainventariosemanal' limit 1;")
            If Not IsNumeric(diaSemana) Then diaSemana = "4"
            ' DevolverCAMPO's result is converted implicitly to Integer for the day comparisons.
            Dim ultimoDiaMes As Integer = cnx.DevolverCAMPO(Name, "select date_format(LAST_DAY(curdate()),'%d')")
            Dim diaActual As Integer = cnx.DevolverCAMPO(Name, "select date_format(curdate(),'%d')")
            Dim diaInventario As Integer = cnx.DevolverCAMPO(Name, "select date_format(date(now()),'%w')")
            ' On the configured weekday noDiainvSemana stays empty, so every eligible article is
            ' listed. On other days it becomes an extra WHERE clause that limits rows to the
            ' active inventory type with dias = 1. With INVENTARIOMENSUAL = 1, the last day of the
            ' month also lists everything; for example, day 30 of a 30-day month.
            If diaInventario = CInt(diaSemana) Then
                noDiainvSemana = ""

            Else
                If cnx.DevolverCAMPO(Name, "select valor from configuracionesauditoria where configuracion='INVENTARIOMENSUAL' limit 1;") = "1" Then
                    If ultimoDiaMes = diaActual Then
                        noDiainvSemana = ""
                    Else
                        noDiainvSemana = "  and A.id_tipoinventario = (select id_tipoinventario from tipoinventario where dias=1 and status=1) "
                    End If
                Else
                    noDiainvSemana = "  and A.id_tipoinventario = (select id_tipoinventario from tipoinventario where dias=1 and status=1) "

                End If

            End If


            TSGuardar.Enabled = True
            Location = New Point(0, 0)
            Size = New Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
            gridInventarioFisico.Rows.Clear()
            textoBuscar.Text = ""
            textoBuscar.Focus()
            Dim fecha As String = funciones.ConvertirFechaaMysql(ModuloVariablesGlobales.fecha)
            perfil.PermisosVentana(Me)
            ' True when the branch already has at least one active physical inventory row dated
            ' today; this picks the query used below.
            bInventarioCapturado = cnx.devolverRegistro(Name, "SELECT ID_INVENTARIOFISICO FROM INVENTARIOFISICO WHERE DATE(FECHAALTA)='" & fecha & "' AND STATUS=1 AND ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "' limit 1;")
            If bInventarioCapturado = False Then
                ' existe = False marks a new capture, and sending stays disabled because nothing
                ' has been saved yet.
                existe = False
                TSEnviar.Enabled = False

                ' Builds empty capture rows: ID, waste and physical count are NULL. Cost comes
                ' from the newest active purchase price for the article and branch, ordered by
                ' fechaalta and then id, and is 0 when there is none. The line comes from the
                ' article, falling back to its family. MAXIMO_AUTOMATICO is scaled by 1.5 and
                ' PORCENTAJE_EXTRA by 1/100, so a maximum of 10 gives 15 and 20 gives 0.2.
                dr = cnx.consulta(" SELECT NULL as ID_INVENTARIO, A.ID_ARTICULO, A.NOMBRE, U.UNIDAD, NULL AS MERMA, NULL AS FISICO, ifnull(c.preciounitario,0) AS COSTO " &
          "/*IF((SELECT PRECIOUNITARIO FROM COMPRAPRECIOARTICULO WHERE ID_SUCURSAL=I.ID_SUCURSAL AND ID_ARTICULO=I.ID_ARTICULO " &
          " AND STATUS=1 ORDER BY ID_COMPRAPRECIOARTICULO DESC LIMIT 1) IS NULL,0,(SELECT PRECIOUNITARIO FROM COMPRAPRECIOARTICULO " &
          "WHERE ID_SUCURSAL=I.ID_SUCURSAL AND ID_ARTICULO=I.ID_ARTICULO  AND STATUS=1 ORDER BY ID_COMPRAPRECIOARTICULO DESC LIMIT 1)) " &
          "AS COSTO*/, NULL AS OBSERVACIONES, " &
          " l.linea AS LINEA, (I.MAXIMO_AUTOMATICO * 1.5) AS MAXIMO_AUTOMATICO, A.COBRO, (I.PORCENTAJE_EXTRA/100) AS PORCENTAJE_EXTRA " &
          " FROM INVENTARIO I  " &
          " INNER JOIN ARTICULO A ON (A.ID_ARTICULO = I.ID_ARTICULO) " &
          " LEFT JOIN compraprecioarticulo AS c ON c.ID_COMPRAPRECIOARTICULO = (SELECT cp.ID_COMPRAPRECIOARTICULO FROM compraprecioarticulo cp WHERE cp.status = 1 AND cp.ID_ARTICULO = A.ID_ARTICULO AND cp.ID_SUCURSAL = I.ID_SUCURSAL ORDER BY cp.fechaalta DESC, cp.ID_COMPRAPRECIOARTICULO DESC LIMIT 1)" &
          " INNER JOIN UNIDAD U ON (A.ID_UNIDAD = U.ID_UNIDAD)" &
          " LEFT JOIN FAMILIA F ON (F.ID_FAMILIA = A.ID_FAMILIA) " &
          " left join linea l on (l.id_linea = IF(A.id_linea IS NULL, (SELECT ID_linea FROM LINEA WHERE ID_LINEA = F.ID_LINEA)," &
          "(SELECT ID_linea FROM LINEA WHERE ID_LINEA = A.ID_LINEA))) " &
          " /*LEFT JOIN AREA ARE ON (ARE.ID_AREA = IF(A.ID_FAMILIA IS NULL, (SELECT ID_AREA FROM LINEA WHERE ID_LINEA = A.ID_LINEA), " &
          " (SELECT ID_AREA FROM LINEA WHERE ID_LINEA = F.ID_LINEA))) " &
          " INNER JOIN TIPOARTICULO TA ON (TA.ID_TIPOARTICULO= A.ID_TIPOARTICULO)*/ " &
          " WHERE I.STATUS = 1 AND A.STATUS = 1 AND I.ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "' " &
               " AND (A.ID_TIPOARTICULO = (SELECT ID_TIPOARTICULO FROM TIPOARTICULO WHERE COSTO=1 AND STATUS=1 LIMIT 0,1) OR A.IDENTIFICADOR = 'CONSUMIBLE')  " & noDiainvSemana &
          " ORDER BY L.LINEA,A.NOMBRE ASC;")
                If dr.HasRows = True Then
                    While dr.Read = True
                        With gridInventarioFisico.Rows
                            ' The cost is rounded to 4 decimals and shown with 2 to 3 decimals, so
                            ' 12.34567 becomes 12.3457 and displays as "$12.346". The eighth grid
                            ' cell is left as Nothing, so reader columns 7 to 11 fill grid cells 8
                            ' to 12.
                            .Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5), Format(funciones.redondearDecimal(CDec(dr.GetValue(6)), 4), "$#,##0.00#"), Nothing, dr.GetValue(7), dr.GetValue(8), dr.GetValue(9), dr.GetValue(10), dr.GetValue(11))
                        End With
                    End While
                End If
                ' The reader is closed before Desconecta so the connection is not closed under an
                ' open reader.
                dr.Close()
                cnx.Desconecta()
                totales()
            Else
                existe = True
                ' A capture already sent (ENVIADO = 1) turns off both save and send, which leaves
                ' the grid for viewing only.
                bInventarioEnviado = cnx.devolverRegistro("FormMovimientoInventarioSalida", "SELECT ID_INVENTARIOFISICO FROM INVENTARIOFISICO WHERE DATE(FECHAALTA)='" & fecha & "' AND STATUS=1 AND ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "' AND ENVIADO=1 limit 1;")
                If bInventarioEnviado = False Then
                    TSEnviar.Enabled = True
                    TSGuardar.Enabled = True
                Else
                    TSEnviar.Enabled = False
                    TSGuardar.Enabled = False
                End If
                ' The LEFT JOIN on INVENTARIOFISICO keeps catalog articles that have no saved row
                ' today. Those rows get a NULL ID and zero waste, count and cost, and saved rows
                ' show their stored values.
                dr = cnx.consulta("SELECT I.ID_INVENTARIOFISICO, A.ID_ARTICULO, A.NOMBRE, U.UNIDAD, IF(I.MERMA IS NULL,0,I.MERMA) AS MERMA, " &
        " IF(CAPTURA IS NULL,0,I.CAPTURA) AS FISICO, IF(I.COSTO IS NULL,0,I.COSTO) AS COSTO, OBSERVACION, " &
        " L.linea AS LINEA, (IV.MAXIMO_AUTOMATICO * 1.5) AS MAXIMO_AUTOMATICO, A.COBRO, (IV.PORCENTAJE_EXTRA/100) AS PORCENTAJE_EXTRA" &
        " FROM " &
        " INVENTARIO IV " &
        " INNER JOIN ARTICULO A ON (A.ID_ARTICULO = IV.ID_ARTICULO) " &
        " INNER JOIN UNIDAD U ON (A.ID_UNIDAD = U.ID_UNIDAD) " &
        " LEFT JOIN FAMILIA F ON (F.ID_FAMILIA = A.ID_FAMILIA) " &
        " left join linea l on (l.id_linea = IF(A.id_linea IS NULL, (SELECT ID_linea FROM LINEA WHERE ID_LINEA = F.ID_LINEA)," &
        "(SELECT ID_linea FROM LINEA WHERE ID_LINEA = A.ID_LINEA))) " &
        " LEFT JOIN INVENTARIOFISICO I ON (I.ID_ARTICULO=IV.ID_ARTICULO AND I.ID_SUCURSAL=IV.ID_SUCURSAL AND i.status=1 " &
        " and IF(DATE(I.FECHAALTA) IS NULL,DATE(NOW()),DATE(I.FECHAALTA))='" & fecha & "') " &
        " WHERE IV.STATUS=1 AND A.STATUS=1 AND IV.ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "' " &
        " AND  (A.ID_TIPOARTICULO = (SELECT ID_TIPOARTICULO FROM TIPOARTICULO WHERE COSTO=1 AND STATUS=1 LIMIT 0,1) OR A.IDENTIFICADOR = 'CONSUMIBLE') " & noDiainvSemana &
        " ORDER BY L.LINEA,A.NOMBRE ASC;")
                If dr.HasRows = True Then
                    While dr.Read = True
                        With gridInventarioFisico.Rows
                            .Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5), Format(funciones.redondearDecimal(CDec(dr.GetValue(6)), 4), "$#,##0.00#"), Nothing, dr.GetValue(7), dr.GetValue(8), dr.GetValue(9), dr.GetValue(10), dr.GetValue(11))
                        End With
                    End While
                End If
                dr.Close()
                cnx.Desconecta()
                ' Saved captures already have counts, so columnaTotal runs here before totales,
                ' while the new-capture path calls only totales.
                columnaTotal()
                totales()
            End If

            With gridInventarioFisico
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With


            ' This runs last, so it overrides the earlier enabling of save. A count of 4 with a
            ' maximum of 3 disables saving, while a count equal to the maximum keeps it enabled.
            If contadorInvFisico > iIntentosMax Then
                TSGuardar.Enabled = False
            End If

        Catch ex As Exception
            ' Errors here are only logged, with no message shown, so the grid may stay partly
            ' filled.
            cnx.Log(ex.Message, Me.Name, "FormMovimientoInventarioSalida_Shown")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        ' Closing is blocked while PanelDetalles is visible, until the automatic orders shown
        ' there are confirmed.
        If PanelDetalles.Visible Then
            ShowMsg("ES NECESARIO CONFIRMAR LOS PEDIDOS AUTOMATICOS.", ShowMsgImage.Alert, "LA GRANJA")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Dim pasa As Boolean = True
        Dim Dt As New DataTable
        Try
            ' The button stays disabled while validating and saving to prevent repeated clicks. It
            ' is enabled again whether or not validation passes, but when an exception is thrown
            ' that step is skipped and the button stays disabled.
            TSGuardar.Enabled = False
            If validarInvFisico() = True Then
                guardarInvFisico(sender, e)
            End If
            TSGuardar.Enabled = True
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSGuardar_Click")
            ShowMsg("SURGIÓ UN ERROR AL TRATAR DE GUARDAR EL INVENTARIO FÍSICO", ShowMsgImage.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Joins the "Dato" column of each DTListaArticulosDif row, each followed by CR LF; rows "A"
    ''' and "B" give "A" CR LF "B" CR LF, and an empty table gives "".
    ''' </summary>
    Private Function crearCadArtDif() As String
        Dim TextoMod As String = ""
        Dim datoArt As Data.DataRow
        For Each datoArt In DTListaArticulosDif.Rows
            TextoMod += datoArt.Item("Dato") & vbNewLine
        Next
        Return TextoMod
    End Function

    ''' <summary>
    ''' Same concatenation as crearCadArtDif, but over DTListaArticulos.
    ''' </summary>
    Private Function crearCadArtDif2() As String
        Dim TextoMod As String = ""
        Dim datoArt As Data.DataRow
        For Each datoArt In DTListaArticulos.Rows
            TextoMod += datoArt.Item("Dato") & vbNewLine
        Next
        Return TextoMod
    End Function
End Class
