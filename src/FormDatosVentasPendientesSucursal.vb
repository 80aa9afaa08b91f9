' Lists the sales in the temporary sales table that were created today and that the current branch
' either receives or sends, and colors each row by a status label the query computes. The list
' loads when the form is shown and reloads on F5 or the refresh button. Clicking a cell in the
' "boton" column, or pressing Enter in the grid, opens the sale's details in a modal dialog. Every
' handler that can fail disconnects and logs the exception message instead of rethrowing it.
Imports devcomponents.dotnetbar
Imports MySql.Data.MySqlClient
Public Class FormDatosVentasPendientesSucursal
    ''' <summary>
    ''' One connection object serves the grid query and all error logging, and is disconnected after
    ''' any failure.
    ''' </summary>
    Dim cnx As New ClassConexion

    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' The first load is wrapped here too, so an error during it is logged and the form still
    ''' opens.
    ''' </summary>
    Private Sub FormDatosVentasPend_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            consultaPendientes()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "FormDatosVentasPend_Shown")
        End Try
    End Sub

    Private Sub FormDatosVentasPend_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
            consultaPendientes()
        End If
    End Sub

#Region "Consulta de pendientes"
    Private Sub consultaPendientes()

        Try
            ' The filter keeps rows where IDSucursal is either the branch or the sending branch,
            ' and only those with FECHAALTA today. Rows are ordered received first. The inner
            ' joins to both SUCURSAL aliases and USUARIO drop any sale without matching rows.
            ' Folio must stay the first column and id_sucursal the second, because mostrarDetalles
            ' reads them by index.
            gridPendientes.DataSource = cnx.DataTable("select vtp.id_venta as 'folio', vtp.id_sucursal, " & _
            " IF(VTP.RECIBIDO = 1,'SI','NO') AS 'recibido', " & _
            " IF(vtp.id_tabla IS NULL,NULL,vtp.id_tabla) as 'folio_confirmacion', " & _
            " /*IF(vtp.id_tablaSUCURSAL IS NULL,NULL,SUC.NOMBRE) as 'SUCURSAL CONFIRMA',*/ " & _
            " IF(VTP.ACTUALIZACION IS NULL,NULL,U.USUARIO) AS 'usuario_confirma', " & _
            " vtp.detalle as 'detalle', " & _
            " vtp.tabla AS 'registro', " & _
            " IF(vtp.todopagado = 1,'SI','NO') AS 'todo_pagado', " & _
            " IF(vtp.pasoporel = 1, 'SI', 'NO') AS 'paso_por_el'," & _
            " CONCAT('CLIENTE: ',IF(vtp.alias_cliente IS NULL,CONCAT(c.nombre,' ',IFnull(c.apellido,'')),vtp.alias_cliente), ', FECHA Y HORA: ',VTP.FECHAENTREGA,', TOTAL VENTA: $', " & _
            " VTP.PAGOTOTAL) AS 'detalles_de_venta', " & _
            " CONCAT(SU.NOMBRE,' - ',S.NOMBRE) AS 'sucursales'," & _
            " case when (vtp.status = 1 and vtp.recibido=1 and cobrado=0) then 'BLANCO'" & _
                " when (vtp.status = 0 and vtp.recibido=1 and cobrado=0) then 'ROJO'" & _
                " when (vtp.status = 0 and vtp.recibido=1 and cobrado=1)  then 'AMARILLO'" & _
                " when (vtp.status = 2 and vtp.recibido=1 and cobrado=1) then 'ANARANJADO'" & _
                " WHEN (vtp.status=3 and vtp.recibido=1 and cobrado=1) then 'VERDE'" & _
                " WHEN (vtp.status=4 and vtp.recibido=1 and cobrado=1) then 'BOLSA'" & _
                " Else 'GRIS'" & _
            " End as status " & _
                " from ventatmp vtp " & _
            " left join cliente c on (c.id_cliente = vtp.id_cliente and c.id_sucursal=vtp.id_clientesucursal) " & _
            " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = VTP.ID_SUCURSALENVIA) " & _
            " INNER JOIN SUCURSAL SU ON (SU.ID_SUCURSAL = VTP.ID_SUCURSAL) " & _
            " LEFT JOIN SUCURSAL SUC ON (SUC.ID_SUCURSAL = VTP.ID_TABLASUCURSAL) " & _
            " INNER JOIN USUARIO U ON (U.ID_USUARIO=VTP.ID_USUARIO AND U.ID_SUCURSAL=VTP.ID_USUARIOSUCURSAL) " & _
            " where (vtp.id_sucursal='" & IDSucursal & "' OR vtp.id_sucursalenvia = '" & IDSucursal & "') AND DATE(VTP.FECHAALTA)=DATE(NOW()) ORDER BY RECIBIDO DESC;")

            With gridPendientes
                ' Auto-sizing and wrapping are applied only when the query returned rows.
                If .RowCount > 0 Then
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End If
            End With
            ' Must run after DataSource is set, because the painting reads the "status" column of
            ' the bound rows.
            PintarGrid()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "consultaPendientes()")
        End Try
    End Sub

    Private Sub PintarGrid()
        Dim row As DataGridViewRow
        ' Untyped, so each comparison below is done against the cell's value as a string.
        Dim valor
        For Each row In gridPendientes.Rows
            valor = row.Cells("status").Value
            If valor = "BLANCO" Then
                row.DefaultCellStyle.BackColor = Color.White
                row.DefaultCellStyle.ForeColor = Color.Black
            ElseIf (valor = "ROJO") Then
                row.DefaultCellStyle.BackColor = Color.Red
                row.DefaultCellStyle.ForeColor = Color.White
            ElseIf (valor = "VERDE") Then
                row.DefaultCellStyle.BackColor = Color.Green
                row.DefaultCellStyle.ForeColor = Color.White
            ElseIf (valor = "AMARILLO") Then
                row.DefaultCellStyle.BackColor = Color.Gold
                row.DefaultCellStyle.ForeColor = Color.Black
            ElseIf (valor = "ANARANJADO") Then
                row.DefaultCellStyle.BackColor = Color.Orange
                row.DefaultCellStyle.ForeColor = Color.White
            ElseIf (valor = "BOLSA") Then
                row.DefaultCellStyle.BackColor = Color.LightBlue
                row.DefaultCellStyle.ForeColor = Color.Black
            Else
                row.DefaultCellStyle.BackColor = Color.LightGray
            End If
        Next row
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        ' Passes the progress bar and label so the export can report its progress while it writes
        ' the grid.
        funciones.GuardarExcel(ProgressBarAreas, gridPendientes, lblPorcentaje)
    End Sub
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    Private Sub TSRefrescar_Click(sender As Object, e As EventArgs) Handles TSRefrescar.Click
        consultaPendientes()
    End Sub
#End Region

#Region "Mostrar más datos de la venta"

    Private Sub gridPendientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPendientes.CellClick
        Try
            If gridPendientes.Rows.Count > 0 Then
                ' Only cells in the column named "boton" open details; clicks on other columns are
                ' ignored.
                If gridPendientes.Columns(e.ColumnIndex).Name = "boton" Then
                    mostrarDetalles()
                End If
            End If
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "gridPendientes_CellClick")
        End Try
    End Sub

    Sub mostrarDetalles()
        Dim idVenta As String = ""
        Dim idVentaSucursal As String = ""
        Try
            '        -columna 0 = folio (id_venta)
            '        -columna 1 = id_sucursal de la venta
            Try
                ' If the current row or its cell cannot be read, idVenta is left blank, so the
                ' dialog below is not opened.
                idVenta = gridPendientes.Item(0, gridPendientes.CurrentRow.Index).Value
            Catch
                idVenta = ""
            End Try

            Try
                ' A failure here only blanks the branch; the dialog still opens if the folio was
                ' read.
                idVentaSucursal = gridPendientes.Item(1, gridPendientes.CurrentRow.Index).Value
            Catch
                idVentaSucursal = ""
            End Try

            If Trim(idVenta).Length > 0 Then
                ' The sale is passed to the dialog before ShowDialog, so the dialog already holds
                ' that sale when it appears.
                FormDetallesVentas.datosCliente(Trim(idVenta), Trim(idVentaSucursal))
                FormDetallesVentas.ShowDialog()
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "mostrarDetalles()")
        End Try
    End Sub

    Private Sub gridPendientes_KeyDown(sender As Object, e As KeyEventArgs) Handles gridPendientes.KeyDown
        ' Enter opens the current row's details, the same as clicking the button column.
        If e.KeyValue = Keys.Enter Then 'it is the 'enter' Keys
            If gridPendientes.Rows.Count > 0 Then
                mostrarDetalles()
            End If
            ' Suppressing the key stops the grid's default Enter behaviour, which moves the
            ' selection to the next row. This happens even when the grid is empty.
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

End Class
