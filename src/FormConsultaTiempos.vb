''' <summary>
''' Lets the user pick a date range and an order type through radio buttons, then on search calls
''' the TiemposReparto stored procedure and shows its rows in gridTiempos, tinting rows by status.
''' Changing either date or the counter, telephone, consumption or courtesy option goes through
''' limpiar, which empties the grid and the total, so rows fetched for earlier filters do not stay
''' on screen. Choosing telephone enables the delivery-person combo and refills it for the current
''' range; MostrarDatos then reads that combo to narrow the query and to sum unpaid totals. Errors
''' in handlers are caught and written through cnx.Log.
''' </summary>
Public Class FormConsultaTiempos

    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones

    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub fechaTiempos_ValueChanged(sender As Object, e As EventArgs) Handles fechaTiempos.ValueChanged
        Try
            limpiar()
            ' Forcing the counter option back on unchecks telephone, so the delivery-person combo,
            ' built for the old range, stays disabled until telephone is chosen again and reloads
            ' it.
            rbMostrador.Checked = True

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "fechaTiempos_ValueChanged()")
        End Try
    End Sub

    Private Sub FormConsultaTiempos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try ' AJUSTA TAMAÑO DE LA PANTALLA

            limpiar()
            Me.Location = New Point(0, 0)

            ' Sizes the form to the primary screen's working area, leaving the taskbar visible.
            Size = New Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

            ' fecha comes from outside this class; assigning both pickers fires their ValueChanged
            ' handlers, which run limpiar again.
            fechaTiempos.Value = fecha
            fechaTiempos2.Value = fecha
            rbMostrador.Checked = True
            rbTelefono.Checked = False
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "FormConsultaTiempos_Shown()")
        End Try
    End Sub

    Private Sub FormConsultaTiempos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' Escape reuses the exit handler so the form closes the same way from the keyboard.
            btnSalir_Click(sender, e)
        End If
    End Sub

    Private Sub fechaTiempos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fechaTiempos.KeyPress
        ' Every input field hands its key presses to funciones.TAB, keeping that key handling in
        ' one shared helper.
        funciones.TAB(e)
    End Sub

    Private Sub rbMostrador_KeyPress(sender As Object, e As KeyPressEventArgs) Handles rbMostrador.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub rbTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles rbTelefono.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtTickets_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Binds an empty DataTable so the grid shows no rows, blanks the client filter and the total,
    ''' hides the total, and disables the delivery combo with its value reset.
    ''' </summary>
    Sub limpiar()
        Dim llena_datos As New DataTable()
        gridTiempos.DataSource = llena_datos
        llena_datos = gridTiempos.DataSource
        llena_datos.Rows.Clear()
        txtCliente.Text = ""
        cmbRepartidor.Enabled = False
        cmbRepartidor.SelectedValue = 0
        txtTotal.Text = ""
        LabelTitulo.Visible = False
        txtTotal.Visible = False
    End Sub

    Private Sub rbMostrador_CheckedChanged(sender As Object, e As EventArgs) Handles rbMostrador.CheckedChanged
        limpiar()
    End Sub

    Private Sub rbTelefono_CheckedChanged(sender As Object, e As EventArgs) Handles rbTelefono.CheckedChanged
        limpiar()
        ' CheckedChanged also fires when telephone is unchecked, so the combo is enabled and
        ' reloaded only on becoming checked.
        If rbTelefono.Checked Then
            cmbRepartidor.Enabled = True
            consultaRepas()
        End If
    End Sub

    Private Sub consultaRepas()
        Dim fechaMysql As String = ""
        Dim fecha2Mysql As String = ""
        Try
            fechaMysql = funciones.ConvertirFechaHoraaMysql(fechaTiempos.Value)
            fecha2Mysql = funciones.ConvertirFechaHoraaMysql(fechaTiempos2.Value)
            ' Lists one entry per delivery user found in tiempo rows of the current branch whose
            ' fechaalta date lies in the inclusive range and that have a delivery person set; the
            ' combo shows nombre and stores usuario as its value.
            cnx.LlenarCombo("SELECT  u3.usuario, u3.nombre  FROM tiempo t left join usuario u3 on (u3.id_usuario=t.id_usuariorepartidor and u3.id_sucursal = t.ID_USUARIOREPARTIDORSUCURSAL)  where t.id_sucursal='" & IDSucursal & "' AND date(t.fechaalta) between date('" & fechaMysql & "') and date('" & fecha2Mysql & "') and t.id_usuariorepartidor is not null  group by u3.id_usuario;", cmbRepartidor, "nombre", "usuario")
            cmbRepartidor.SelectedValue = 0
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "consultaRepas()")
        End Try
    End Sub

    Private Sub fechaTiempos2_ValueChanged(sender As Object, e As EventArgs) Handles fechaTiempos2.ValueChanged
        Try
            limpiar()
            rbMostrador.Checked = True
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "fechaTiempos2_ValueChanged()")
        End Try
    End Sub

    ''' <summary>
    ''' With mostrar False it only clears the grid and total; with True it builds the procedure
    ''' arguments from the pickers and radio buttons, binds the result, shapes the columns and, for
    ''' telephone, totals unpaid rows.
    ''' </summary>
    Public Sub MostrarDatos(Optional ByVal mostrar As Boolean = False)

        Dim queED As String = ""
        Dim queTipos As Integer
        Dim repartidor As String = ""
        Dim fecha As String = ""
        Dim fecha2 As String = ""
        Dim aceptadas As Integer
        Dim suma As Decimal = 0
        Try

            If mostrar Then

                ' asignamos los valores para los parametros
                fecha = funciones.ConvertirFechaHoraaMysql(fechaTiempos.Value)
                ' The end date is converted without time and later gets 23:59:59 appended, so
                ' sales made at any hour of the last selected day fall inside the range.
                fecha2 = funciones.ConvertirFechaaMysql(fechaTiempos2.Value)

                ' Each option sets queTipos from 1 to 5 for the procedure; aceptadas is 1 only for
                ' telephone with a delivery person chosen, and 2 in every other case.
                If rbMostrador.Checked Then
                    queED = " AND v.id_tipoventa = 1 and v.id_tipopagoventa=0 "
                    queTipos = 1
                    aceptadas = 2

                ElseIf rbTelefono.Checked Then
                    queED = " AND v.id_tipoventa = 2 "
                    queTipos = 2
                    If Trim(cmbRepartidor.SelectedValue) <> "" Then
                        repartidor = " AND u3.usuario='" & TextoSql(cmbRepartidor.SelectedValue) & "' and u3.nombre='" & TextoSql(cmbRepartidor.Text) & "' "
                        aceptadas = 1
                    Else
                        repartidor = ""
                        aceptadas = 2
                    End If
                ElseIf rbConsumo.Checked Then
                    queED = " AND v.id_tipoventa = 3  "
                    queTipos = 3
                    aceptadas = 2

                ElseIf rbCortesias.Checked Then
                    queED = " AND v.id_tipoventa = 6  and v.id_tipopagoventa=0 "
                    queTipos = 4
                    aceptadas = 2
                Else
                    queED = ""
                    queTipos = 5
                    repartidor = ""
                    aceptadas = 2
                End If


                ' Arguments in order: branch, start, end with time, type code, aceptadas, the
                ' combo value (2 when it has none) and the combo text; each string is escaped
                ' through TextoSql before being placed inside quotes.
                gridTiempos.DataSource = cnx.DataTable("call TiemposReparto(" & IDSucursal & ", '" & TextoSql(fecha) & "', '" & TextoSql(fecha2) & " 23:59:59', " & queTipos & ", " & aceptadas & ", '" & TextoSql(IIf(cmbRepartidor.SelectedValue = Nothing, 2, cmbRepartidor.SelectedValue)) & "', '" & TextoSql(cmbRepartidor.Text) & "');")

                ' Formato al datagridview para mejor visualizacion
                With gridTiempos

                    ' ocultamos columnas
                    .Columns("todopagado").Visible = False
                    .Columns("status").Visible = False
                    .Columns("tipo").Visible = False

                    ' ajustamos columnas
                    .Columns("H_VENTA").Width = 50
                    .Columns("H_PREPARA").Width = 50
                    .Columns("salida").Width = 50
                    .Columns("regreso").Width = 50

                    ' Aplicamos formato para la vista del datagridview
                    .RowsDefaultCellStyle.BackColor = Color.LightBlue
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    ' ocultamos columnas
                    If rbMostrador.Checked Or rbCortesias.Checked Then
                        .Columns("PLATAFORMA").Visible = False
                        .Columns("salida").Visible = False
                        .Columns("regreso").Visible = False
                        .Columns("dif2").Visible = False
                        .Columns("dif3").Visible = False
                        .Columns("repartidor").Visible = False
                        .Columns("total").Visible = False
                        .Columns("bolsa").Visible = False
                    Else
                        .Columns("PLATAFORMA").Visible = True
                        .Columns("salida").Visible = True
                        .Columns("regreso").Visible = True
                        .Columns("dif2").Visible = True
                        .Columns("dif3").Visible = True
                        .Columns("repartidor").Visible = True
                        .Columns("total").Visible = True
                        .Columns("bolsa").Visible = True
                    End If
                End With

                'Mostramos en caso de venta telefono el total del importe 
                If rbTelefono.Checked Then
                    LabelTitulo.Visible = True
                    txtTotal.Visible = True
                    suma = 0
                    For Each a In gridTiempos.Rows
                        If a.Cells("TOTAL").Value.ToString() <> "" And a.Cells("todopagado").Value = 0 Then
                            suma = suma + a.Cells("TOTAL").Value
                        End If

                    Next
                    ' The Decimal sum is written to the text box through implicit conversion.
                    txtTotal.Text = suma
                Else
                    LabelTitulo.Visible = False
                    txtTotal.Visible = False
                    txtTotal.Text = 0
                End If

            Else
                gridTiempos.DataSource = ""
                txtTotal.Text = ""
            End If

            ' Runs after either branch so status colors override the alternating row colors set
            ' above.
            PintarGrid()

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "MostrarDatos()")

        End Try
    End Sub

    ''' <summary>
    ''' Converts any value to text and escapes it with MySqlHelper.EscapeString so it can sit inside
    ''' a quoted SQL literal; Nothing becomes an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function

    ''' <summary>
    ''' Only status 0 and 3 get colors; other rows keep the grid's default and alternating styles.
    ''' </summary>
    Private Sub PintarGrid()
        Dim estatus As Object
        For Each row As DataGridViewRow In gridTiempos.Rows
            estatus = row.Cells("status").Value
            If estatus = 0 Then 'cancelado (sin razon de cancelar porque no le han dado los coord.)
                row.DefaultCellStyle.BackColor = Color.Red
                row.DefaultCellStyle.ForeColor = Color.White
            ElseIf estatus = 3 Then ' falta de pago (cancelado por falta de pago)
                row.DefaultCellStyle.BackColor = Color.Orange
                row.DefaultCellStyle.ForeColor = Color.White
            End If
        Next
    End Sub

    Private Sub fechaTiempos2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fechaTiempos2.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        Try
            ' Filtering is skipped on an empty grid; otherwise funciones.filtraTextoGrid matches
            ' the trimmed text against the CLIENTE column.
            If gridTiempos.RowCount > 0 Then
                funciones.filtraTextoGrid(Trim(txtCliente.Text), "CLIENTE", gridTiempos)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtCliente_TextChanged()")
        End Try
    End Sub

    ' mostrar datos
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Loads with mostrar True and moves focus to the grid so the results can be browsed by
        ' keyboard at once.
        MostrarDatos(True)
        gridTiempos.Focus()
    End Sub

    Private Sub rbConsumo_CheckedChanged(sender As Object, e As EventArgs) Handles rbConsumo.CheckedChanged
        ' Switching to consumption clears results like the other options, leaving the delivery
        ' combo disabled.
        limpiar()
    End Sub

    Private Sub rbCortesias_CheckedChanged(sender As Object, e As EventArgs) Handles rbCortesias.CheckedChanged
        limpiar()
    End Sub
End Class
