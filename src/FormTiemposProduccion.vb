''' <summary>
''' Polls the database on Timer2 for today's sale lines that still need production, adds each one
''' not already shown to dgvTickets, and on Timer1 ages those tickets against their production time.
''' Timer2 also tracks the hour window in lbl_Horario, and when it changes, CargarProduccion reloads
''' dgvProduccion with that hour's inventory totals. CargarProduccion stops Timer2 while it runs and
''' restarts it at 500 ms. Double-clicking a ticket marks it as produced and removes it. Timbre is
''' shared between the poll and the double-click, so a grid that was cleared on purpose refills
''' without sound.
''' </summary>
Public Class FormTiemposProduccion
    Dim cnx As New ClassConexion

    Dim Interval As TimeSpan
    Dim Hora As String
    Dim Minutos As String
    Dim Segundos As String
    Dim Time As String
    Dim Timbre As Boolean = True
    Dim _Size As String
    Dim HoraActual As String = ""
    Dim HoraSiguiente As String = ""

    Private Sub FormTiemposProduccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvProduccion.ClearSelection()
        dgvTickets.ClearSelection()

        ' _Size is a String, so the width is stored as text and converted back implicitly in the
        ' arithmetic below.
        _Size = dgvTickets.Width

        ' With a width of 900, column 2 gets 900/3-30 = 270 and column 1 gets 900-270+30 = 660.
        dgvTickets.Columns(2).Width = _Size / 3 - 30
        dgvTickets.Columns(1).Width = _Size - dgvTickets.Columns(2).Width + 30

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Ticket columns are 0 key, 1 description, 2 elapsed time, 3 creation time, 4 production
        ' time, 5 temporary-sale key and 6 alarm flag.
        For Each fila As DataGridViewRow In dgvTickets.Rows
            fila.DefaultCellStyle.BackColor = Color.LightBlue
            If fila.IsNewRow Then
                Continue For
            End If
            Interval = DateTime.Now - CDate(fila.Cells(3).Value)
            ' Each part is zero-padded, so 1h 5m 9s becomes "01:05:09". Interval.Hours drops whole
            ' days.
            If Interval.Hours.ToString.Length = 1 Then
                Hora = "0" & Interval.Hours
            Else
                Hora = Interval.Hours
            End If
            If Interval.Minutes.ToString.Length = 1 Then
                Minutos = "0" & Interval.Minutes
            Else
                Minutos = Interval.Minutes
            End If
            If Interval.Seconds.ToString.Length = 1 Then
                Segundos = "0" & Interval.Seconds
            Else
                Segundos = Interval.Seconds
            End If
            Me.Time = Hora & ":" & Minutos & ":" & Segundos
            fila.Cells(2).Value = Time
            ' This late-bound comparison checks the padded elapsed text against the production
            ' time. The padding keeps "00:09:59" ordered before "00:10:00".
            If fila.Cells(2).Value >= fila.Cells(4).Value Then

                ' Column 6 records that the alarm has played, so each ticket alarms once but stays
                ' red on every tick.
                If fila.Cells(6).Value = Nothing Then
                    My.Computer.Audio.Play(My.Resources.Alarm, AudioPlayMode.Background)
                    fila.Cells(6).Value = 1
                End If
                fila.Cells(2).Style.BackColor = Color.Red
            Else
                fila.Cells(2).Style.BackColor = Color.LightGreen
            End If
        Next
    End Sub

    Private Sub dgvProduccion_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvProduccion.CellFormatting
        If e.ColumnIndex = 0 Then
            e.CellStyle.BackColor = Color.LightYellow
        End If

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            Dim r As Boolean = False
            ' The label holds "start - end", and splitting on "-" leaves a leading space on the
            ' end part, hence the Trim below.
            Dim HorarioCurrent() As String = lbl_Horario.Text.Split("-")
            HoraActual = Now.ToString("HH:mm:ss")
            ' This truncates to the start of the hour, so 14:37:12 becomes "14:00:00".
            HoraActual = HoraActual.Substring(0, 2) & ":00:00"
            ' CDbl drops the padding, so at 08 the result is "9:00:00", and at 14 it is
            ' "15:00:00".
            HoraSiguiente = CDbl(HoraActual.Substring(0, 2)) + 1 & ":00:00"
            ' Selects today's active type-1 sales that are not assembled and have lines not yet
            ' produced, keyed "venta-articulo".
            Dim consultatmp As String = "select concat(v.id_venta, '-', vd.id_articulo),vd.id_articulo,concat('- ', vd.cantidad, ' ', a.nombre), v.fechaalta, tp.tiempo_produccion from venta v inner join ventadetalle vd ON v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal inner join tiempoproduccion tp ON vd.id_articulo = tp.id_articulo inner join articulo a ON vd.id_articulo = a.id_articulo where v.status = 1 and vd.status = 1 and armado = 0 and date(v.fechaalta) = curdate() and id_tipoventa = 1 and tp.status = 1 and vd.produccion = 0;"
            ' Selects today's temporary sales. When no finished sale is linked, the ifnull concat
            ' yields just "-", so column 5 carries the temporary key instead.
            Dim consulta As String = "select concat(ifnull(v.id_venta,''),'-',ifnull(vd.id_articulo,'')), vtd.id_articulo,concat('- ',vtd.cantidad,' ',a.nombre),vt.fechaalta,tp.tiempo_produccion, concat(vt.id_venta,'-',vtd.id_articulo) from ventatmp vt inner join ventatmpdetalle vtd on vt.id_venta = vtd.id_venta and vt.id_sucursal = vtd.id_ventasucursal inner join tiempoproduccion tp ON vtd.id_articulo = tp.id_articulo inner join articulo a on tp.id_articulo = a.id_articulo left join venta v on vt.id_tabla = v.id_venta and vt.id_tablasucursal = v.ID_SUCURSAL left join ventadetalle vd on v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal where ifnull(vd.produccion, 0) = 0 and date(vt.fechaalta) = curdate() and vtd.status = 1 and vt.status <> 0;"
            ' Selects today's type-2 sales for this branch that are not assembled and not yet
            ' produced.
            Dim consultacalle As String = "select concat(v.id_venta, '-', vd.id_articulo),vd.id_articulo, concat('- ', vd.cantidad, ' ', a.nombre),v.fechaalta,tp.tiempo_produccion from venta v inner join ventadetalle vd ON v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal inner join tiempoproduccion tp ON vd.id_articulo = tp.id_articulo inner join articulo a ON vd.id_articulo = a.id_articulo left join ventatmp vt ON v.id_venta <> vt.id_tabla and v.id_sucursal <> vt.id_tablasucursal and date(vt.fechaalta) = curdate() where v.status = 1 and date(v.fechaalta) = curdate() and v.armado = 0 and v.id_tipoventa = 2 and v.id_sucursal = " & IDSucursal & " and vd.produccion = 0;"
            ' The production panel reloads only when both the start and the end differ from the
            ' label.
            If HorarioCurrent(0) <> HoraActual And HorarioCurrent(1).Trim <> HoraSiguiente Then
                lbl_Horario.Text = HoraActual & " - " & HoraSiguiente
                dgvProduccion.Rows.Clear()
                CargarProduccion()
            End If
            Dim dtstmp = cnx.DataTable(consultatmp)
            Dim dts = cnx.DataTable(consulta)
            Dim dtscalle = cnx.DataTable(consultacalle)
            ' Rows are matched to existing tickets by their key. Only unmatched rows are added,
            ' with elapsed 00:00:00, and a chime plays for each added row unless Timbre is False.
            If dtstmp.Rows.Count > 0 Then
                For Each r0 As DataRow In dtstmp.Rows
                    For i As Integer = 0 To dgvTickets.Rows.Count - 1
                        If r0.Item(0) = dgvTickets.Rows(i).Cells(0).Value Then
                            r = True
                        End If
                    Next
                    If r = False Then
                        dgvTickets.Rows.Add(r0.Item(0), r0.Item(2), New TimeSpan(0, 0, 0), r0.Item(3), r0.Item(4))
                        dgvTickets.ClearSelection()
                        If Timbre = True Then
                            PlaySound()
                        End If
                    End If
                    ' r is shared across rows, so it must be reset before the next row is checked.
                    r = False
                Next
            End If
            If dts.Rows.Count > 0 Then
                For Each r0 As DataRow In dts.Rows
                    For i As Integer = 0 To dgvTickets.Rows.Count - 1
                        ' Many unpaid temporary lines share the key "-", so they are matched on
                        ' the column 5 key instead.
                        If r0.Item(0) = "-" And Not r0.Item(4) Is DBNull.Value Then
                            If r0.Item(5) = dgvTickets.Rows(i).Cells(5).Value Then
                                r = True
                            End If
                        ElseIf r0.Item(0) = dgvTickets.Rows(i).Cells(0).Value Then
                            r = True
                        End If
                    Next
                    If r = False Then
                        ' Only these rows store column 5, which the duplicate check above and the
                        ' double-click handler read.
                        dgvTickets.Rows.Add(r0.Item(0), r0.Item(2), New TimeSpan(0, 0, 0), r0.Item(3), r0.Item(4), r0.Item(5))
                        dgvTickets.ClearSelection()
                        If Timbre = True Then
                            PlaySound()
                        End If
                    End If
                    r = False
                Next
            End If
            If dtscalle.Rows.Count > 0 Then
                For Each r0 As DataRow In dtscalle.Rows
                    For i As Integer = 0 To dgvTickets.Rows.Count - 1
                        If r0.Item(0) = dgvTickets.Rows(i).Cells(0).Value Then
                            r = True
                        End If
                    Next
                    If r = False Then
                        dgvTickets.Rows.Add(r0.Item(0), r0.Item(2), New TimeSpan(0, 0, 0), r0.Item(3), r0.Item(4))
                        dgvTickets.ClearSelection()
                        If Timbre = True Then
                            PlaySound()
                        End If
                    End If
                    r = False
                Next
            End If
            ' Sound is re-enabled only after a poll completes without an exception.
            Timbre = True
        Catch ex As Exception
            ' The error is reported and logged, and the timer keeps ticking, so the poll retries
            ' on the next tick.
            ShowMessage.ShowMsg("Se ha generado un error al cargar la información.", ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "Timer2_Tick")
        End Try

    End Sub
    Private Sub PlaySound()
        My.Computer.Audio.Play(My.Resources.cartoon044, AudioPlayMode.Background)
    End Sub

    Private Sub dgvTickets_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTickets.CellDoubleClick
        Try
            ' The key has the form "venta-articulo", for example "120-57".
            Dim idventadetalle As String = dgvTickets.Rows(e.RowIndex).Cells(0).Value
            ' Rows added by the other two queries have no column 5 value, and VB string comparison
            ' treats that Nothing as equal to "".
            Dim idventatmp As String = IIf(Not dgvTickets.Rows(e.RowIndex).Cells(5).Value Is DBNull.Value, dgvTickets.Rows(e.RowIndex).Cells(5).Value, "")
            ' An unpaid temporary sale cannot be finished. The whole grid is cleared, and Timbre
            ' is set to False so the next poll re-adds the tickets silently.
            If idventadetalle = "-" And Not idventatmp = "" Then
                ShowMessage.ShowMsg("Es necesario cobrar la venta para poder terminar la producción.", ShowMsgImage.Alert)
                dgvTickets.Rows.Clear()
                Timbre = False
                dgvTickets.ClearSelection()
                Exit Sub
            End If
            Dim idventa As String() = idventadetalle.Split("-")
            ' Setting produccion = 1 removes the line from the queries' produccion = 0 filter, so
            ' it does not come back on later polls.
            cnx.manipuladorDatos("Update ventadetalle set produccion = 1 where id_venta = " & idventa(0) & " and id_articulo = " & idventa(1) & " and id_sucursal = " & IDSucursal, False)
            ' The row is removed only after the update, so if the update throws, the catch logs it
            ' and the ticket stays.
            dgvTickets.Rows.RemoveAt(e.RowIndex)
            dgvTickets.ClearSelection()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "dgvTickets_CellDoubleClick")
        End Try

    End Sub

    Private Sub FormTiemposProduccion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Both timers are stopped before Dispose so that no tick runs against disposed controls.
        Timer1.Stop()
        Timer2.Stop()
        Dispose()
    End Sub

    Private Sub CargarProduccion()
        Try
            ' CargarProduccion is called from inside Timer2_Tick, so stopping Timer2 here prevents
            ' overlapping polls while the query runs.
            Timer2.Stop()
            ' Sums today's quantities of the two fixed articles for one movement type, limited to
            ' the window between HoraActual and HoraSiguiente.
            Dim consulta As String = "select a.nombre, sum(cantidad) from inventariomovimiento im inner join inventariomovimientodetalle imd on im.id_inventariomovimiento = imd.id_inventariomovimiento and im.id_sucursal = imd.id_inventariomovimientosucursal inner join articulo a on imd.id_articulo = a.id_articulo where imd.id_articulo in(57,58) and imd.id_sucursal = " & IDSucursal & " and date(imd.fechaalta) = curdate() and time(imd.fechaalta) between '" & HoraActual & "' and '" & HoraSiguiente & "' and imd.status = 1 and id_tipomovimientoinventario = 15 and im.status = 1 group by imd.id_articulo;"
            Dim dtp = cnx.DataTable(consulta)
            If dtp.Rows.Count > 0 Then
                For Each r As DataRow In dtp.Rows
                    ' Each row is shown as "quantity name", and the add is marshalled through
                    ' Invoke onto the grid's thread.
                    dgvProduccion.Invoke(New MethodInvoker(Sub() dgvProduccion.Rows.Add(r.Item(1) & " " & r.Item(0))))
                Next
            End If
            dgvProduccion.ClearSelection()
            ' The interval is reset to 500 ms whatever it was before.
            Timer2.Interval = 500
            Timer2.Start()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CargarProduccion")
            ' Restarting in the catch as well ensures that a failed load never leaves the poll
            ' stopped.
            Timer2.Interval = 500
            Timer2.Start()
        End Try
    End Sub

End Class
