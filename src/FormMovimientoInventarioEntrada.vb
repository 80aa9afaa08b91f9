Imports MySql.Data.MySqlClient

''' <summary>
''' Captures the branch's initial inventory: one CANTIDAD per active inventory article, starting
''' at its current stock. Saving writes today's movement of the type flagged inventarioinicial (an
''' earlier one of today is cancelled first, as FormMovimientoInventarioSalida does for the final
''' count) and sets each article's stock to the captured quantity.
''' </summary>
Public Class FormMovimientoInventarioEntrada
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Holds the movement fields that AltaMovimientoInventario and AltaDetallesMovimientoInventario
    ''' read. GuardarInventarioInicial sets them before each call.
    ''' </summary>
    Dim inventario As New ClassInventario

    Private Sub FormMovimientoInventarioEntrada_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtDetalles.Clear()
        ' The grid is reloaded every time the form is shown.
        MostrarArticulos()
    End Sub

    Private Sub MostrarArticulos()
        Try
            Dim dt As New DataTable
            ' CANTIDAD starts as a copy of EXISTENCIA, so saving without edits writes each
            ' article's stock back unchanged. An article with no unit shows PIEZA.
            Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT i.ID_ARTICULO, a.CLAVE, a.NOMBRE, IFNULL(u.UNIDAD, 'PIEZA') AS UNIDAD, i.EXISTENCIA, i.EXISTENCIA AS CANTIDAD " &
                                                          " FROM inventario i INNER JOIN articulo a ON (a.ID_ARTICULO = i.ID_ARTICULO) " &
                                                          " LEFT JOIN unidad u ON (u.ID_UNIDAD = a.ID_UNIDAD) " &
                                                          " WHERE i.STATUS = 1 AND i.ID_SUCURSAL = @sucursal ORDER BY i.ID_ARTICULO;")
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            gridInventario.DataSource = dt
            ' Only CANTIDAD stays editable, and every other column is read-only.
            For Each columna As DataGridViewColumn In gridInventario.Columns
                columna.ReadOnly = (columna.Name <> "CANTIDAD")
            Next
            funciones.AlternarColoresGrid(gridInventario)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarArticulos")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the connection around a single ExecuteScalar call. The result is the first column of
    ''' the first row, or Nothing when the statement returns no rows, as an UPDATE does.
    ''' </summary>
    Private Function Ejecutar(sql As String, ParamArray parametros() As MySqlParameter) As Object
        Dim cmd As MySqlCommand = cnx.creadorSentencia(sql)
        cmd.Parameters.AddRange(parametros)
        cnx.Conecta()
        Dim resultado As Object = cmd.ExecuteScalar()
        cnx.Desconecta()
        Return resultado
    End Function

    ''' <summary>
    ''' Returns False, writing nothing, when no active movement type is flagged inventarioinicial.
    ''' An empty or non-numeric quantity is saved as 0.
    ''' </summary>
    Public Function GuardarInventarioInicial() As Boolean
        ' Commits a cell that is still being edited so its value is read below.
        gridInventario.EndEdit()
        Dim tipo As String = cnx.DevolverCAMPO(Me.Name, "SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1 LIMIT 1;")
        If Trim(tipo) = "" Then Return False

        With inventario
            ' An active movement of the same type from today is cancelled, detail first and then
            ' header. Saving twice in a day therefore leaves one active initial movement.
            Dim anterior As Object = Ejecutar("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE id_sucursal = @sucursal AND id_tipomovimientoinventario = @tipo " &
                                             " AND status = 1 AND DATE(fechaalta) = CURDATE() LIMIT 1;",
                                             New MySqlParameter("@sucursal", IDSucursal), New MySqlParameter("@tipo", tipo))
            If anterior IsNot Nothing AndAlso Not IsDBNull(anterior) Then
                .iID_INVENTARIOMOVIMIENTO = anterior
                .CancelarMovimientoInventarioDetalle()
                .CancelarMovimientoInventario()
            End If

            .iID_TIPOMOVIMIENTOINVENTARIO = tipo
            .sDETALLES = txtDetalles.Text
            ' The header must exist before any detail row is written. A result of 0 or less stops
            ' the save before the grid is read.
            If .AltaMovimientoInventario("", "", 0, 0) <= 0 Then Return False

            For Each fila As DataGridViewRow In gridInventario.Rows
                .iID_ARTICULO = fila.Cells("ID_ARTICULO").Value
                ' A quantity of "12.5" is saved as 12.5. An empty cell or text such as "abc" is
                ' saved as 0.
                .dCANTIDAD = If(IsNumeric(fila.Cells("CANTIDAD").Value), CDec(fila.Cells("CANTIDAD").Value), 0)
                .iPRODUCCION = 0
                .iCONVERSION = 0
                .AltaDetallesMovimientoInventario("", 0, False, "")
                ' Stock is replaced, not adjusted. For example, an EXISTENCIA of 8 with a captured
                ' 5 becomes 5.
                Ejecutar("UPDATE inventario SET EXISTENCIA = @cantidad, ACTUALIZACION = NOW() WHERE ID_ARTICULO = @articulo AND ID_SUCURSAL = @sucursal;",
                         New MySqlParameter("@cantidad", .dCANTIDAD), New MySqlParameter("@articulo", .iID_ARTICULO), New MySqlParameter("@sucursal", IDSucursal))
            Next
        End With
        Return True
    End Function

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try
            ' An empty grid returns without asking anything.
            If gridInventario.RowCount = 0 Then Exit Sub
            If ShowMessage.ShowMsg("¿DESEA GUARDAR EL INVENTARIO INICIAL?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                If GuardarInventarioInicial() Then
                    ShowMessage.ShowMsg("SE GUARDÓ EL INVENTARIO INICIAL CON ÉXITO", ShowMsgImage.Info)
                    ' After reloading, both EXISTENCIA and CANTIDAD show the saved quantities.
                    MostrarArticulos()
                Else
                    ' This message is also shown when AltaMovimientoInventario fails, not only
                    ' when the movement type is missing.
                    ShowMessage.ShowMsg("NO SE GUARDÓ EL INVENTARIO INICIAL." & vbNewLine &
                                        "Nota: No se encontró el tipo de movimiento INVENTARIO INICIAL.", ShowMsgImage.Critical)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormMovimientoInventarioEntrada_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
