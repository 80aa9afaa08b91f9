''' <summary>
''' Lists active sales projections by branch between two chosen dates in a grid, optionally for one
''' branch only. Load limits both date pickers to fecha's date, fills the branch combo with a
''' zero-valued "all branches" entry plus selling, active branches, and preselects IDSucursal.
''' Generar checks the range, queries projection rows joined with article and branch names, and
''' copies each row into the grid. F1 runs Generar only while its button is enabled and visible, and
''' Escape closes the form.
''' </summary>
Public Class FormProyeccionesVentaSucursal
    Dim cnx As New ClassConexion()
    Dim funciones As New ClassFunciones()
    Private Sub FormProyeccionesVentaSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If TSGenerar.Enabled = True And TSGenerar.Visible = True Then
                    TSGenerar.PerformClick()
                End If
            Case Keys.Escape
                TSSalir.PerformClick()
        End Select
    End Sub

    Private Sub TSGenerar_Click(sender As Object, e As EventArgs) Handles TSGenerar.Click
        Dim dt As New DataTable
        Dim filtro As String = ""
        Try
            ' Rejects an inverted range before the grid is cleared, so earlier results stay on
            ' screen.
            If fecha1.Value.Date > fecha2.Value.Date Then
                ShowMessage.ShowMsg("Verifique que las fechas sean correctas", ShowMsgImage.Alert)
                fecha1.Focus()
                Return
            End If
            gridProyeccion.Rows.Clear()
            ' Zero is the "all branches" entry added at load, so no branch filter is appended for
            ' it.
            If cmbSucursal.SelectedValue > 0 Then
                filtro = " and s.id_sucursal='" & cmbSucursal.SelectedValue & "' "
            End If
            ' date() drops the time part, so the between test covers both end days in full; rows
            ' come ordered by branch, then creation time.
            dt = cnx.DataTable("select p.id_sucursal, s.nombre as SUCURSAL, a.nombre as PRODUCTO,p.PROYECCION,p.p30 as '30%',p.p50 as '50%',p.p20 as '20%' from proyeccionsucursal p inner join articulo a on a.id_articulo=p.id_articulo inner join sucursal s on p.id_sucursal=s.id_sucursal where p.status=1 and date(p.fechaproyeccion) between '" + funciones.ConvertirFechaaMysql(CStr(fecha1.Value)) + "' and '" + funciones.ConvertirFechaaMysql(CStr(fecha2.Value)) + "' " + filtro + "order by p.id_sucursal,p.fechaalta;")
            For Each item As DataRow In dt.Rows
                ' Columns are copied by position, so the grid's column order must match the select
                ' list.
                gridProyeccion.Rows.Add(item.Item(0), item.Item(1), item.Item(2), item.Item(3), item.Item(4), item.Item(5), item.Item(6))
            Next
            funciones.AlternarColoresGrid(gridProyeccion)
            gridProyeccion.Focus()
        Catch ex As Exception
            ' Failures are only logged; the user sees no message.
            cnx.Log(ex.Message, Me.Name, "TSGenerar_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormProyeccionesVentaSucursal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fecha1.MaxDate = fecha.Date
        fecha2.MaxDate = fecha.Date
        fecha1.Value = fecha.Date
        fecha2.Value = fecha.Date
        cnx.LlenarCombo("select 0 as id_sucursal,'Mostrar todas las sucursales' as nombre union select id_sucursal,nombre from sucursal where venta=1 and status=1;", cmbSucursal, "nombre", "id_sucursal")
        cmbSucursal.SelectedValue = IDSucursal
        fecha1.Focus()
    End Sub
End Class
