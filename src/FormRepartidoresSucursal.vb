' Lets the user view and edit each branch's opening, closing and home-delivery times and its
' number of delivery drivers, all stored in sucursaldetalle. Limpiar is the central reset: it runs
' when the form is shown, after a save, after a removal and from btnNuevo, clearing the inputs,
' reloading the branch combo and refreshing the grid. Double-clicking a grid row copies that row
' into the inputs and enables removal. Saving or removing then writes through cnx, keyed by the
' selected branch id, and logs the change with Bitacora. Escape closes the form and F1 saves.
Imports DevComponents.DotNetBar
Public Class FormRepartidoresSucursal
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub TSInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSInsertar.Click

        ' A SelectedValue of 0 counts as no branch chosen, so validation stops before any database
        ' call.
        If cmbSucursal.SelectedValue = 0 Then
            cmbSucursal.Focus()
            ShowMessage.ShowMsg("SELECCIONE LA SUCURSAL POR FAVOR", ShowMsgImage.Alert)
            Exit Sub
        End If

        ' Trim makes a field holding only spaces count as empty.
        If Trim(txtNumRepartidores.Text).Length = 0 Then
            txtNumRepartidores.Focus()
            ShowMessage.ShowMsg("ESPECIFIQUE EL NÚMERO DE REPARTIDORES DE LA SUCURSAL", ShowMsgImage.Alert)
            Exit Sub
        End If

        ' The update runs only when a sucursaldetalle row already exists for the chosen branch.
        ' With no row, nothing is written, yet Limpiar below still resets the form.
        If cnx.devolverRegistro(Me.Name, "select id_sucursaldetalle from sucursaldetalle where id_sucursal='" & cmbSucursal.SelectedValue & "';") Then

            ' Each picker value is passed through ConvertirFechaHoraaMysql before being placed in
            ' the SQL. status=1 reactivates a row that TSEliminar_Click set to 0. Val turns the
            ' trimmed driver count into a number, so "12" is written as 12.
            cnx.manipuladorDatos("update sucursaldetalle set hora_entrada='" & funciones.ConvertirFechaHoraaMysql(TimeApertura.Value) & "', " & _
                                 "hora_salida='" & funciones.ConvertirFechaHoraaMysql(TimeCierre.Value) & "', " & _
                                 "hora_serviciodomicilio='" & funciones.ConvertirFechaHoraaMysql(TimeServicio.Value) & "', " & _
                                 "id_sucursalactualiza='" & IDSucursal & "', " & _
                                 "status=1, actualizacion=now(), " & _
                                 "num_repartidores='" & Val(Trim(txtNumRepartidores.Text)) & "' " & _
                                 "where id_sucursal='" & cmbSucursal.SelectedValue & "';", False)


            ' The change is logged only after the update statement has been issued.
            cnx.Bitacora(cmbSucursal.SelectedValue, "SUCURSALDETALLE", "UPDATE")
        End If
        ' Runs whether or not an update happened, so the grid and combo are reloaded in both
        ' cases.
        Me.Limpiar()
    End Sub

    Private Sub txtNumRepartidores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumRepartidores.KeyPress
        Call funciones.TAB(e)
        Call funciones.SoloNumeros(e)
    End Sub

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Sub llenarSucursales()
        Try
            ' Only branches with venta=1 and status=1 are listed. After loading, the combo
            ' preselects IDSucursal.
            cnx.LlenarCombo("select * from sucursal where venta=1 and status=1; ", cmbSucursal, "nombre", "id_sucursal")
            cmbSucursal.SelectedValue = IDSucursal
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarSucursales()")
        End Try
    End Sub

    Sub HorariosDeSucursal()
        Try
            ' The grid shows only active rows for IDSucursal's branch. id_sucursal must stay the
            ' first column, because the double-click handler reads column 0.
            gridSucursales.DataSource = cnx.DataTable("select sd.id_sucursal,s.nombre,hora_entrada,hora_salida,hora_serviciodomicilio,num_repartidores from sucursaldetalle sd inner join sucursal s on (s.id_sucursal=sd.id_sucursal) where sd.status=1 and sd.id_sucursal='" & IDSucursal & "';")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "HorariosDeSucursal()")
        End Try
    End Sub

    Sub Limpiar()
        txtNumRepartidores.Text = ""
        ' Today.AddHours(12) sets each picker to noon of the current date.
        TimeApertura.Value = Today.AddHours(12)
        TimeCierre.Value = Today.AddHours(12)
        TimeServicio.Value = Today.AddHours(12)
        llenarSucursales()
        HorariosDeSucursal()
        ' Removal stays disabled until a grid row is double-clicked.
        TSEliminar.Enabled = False
    End Sub

    Private Sub FormRepartidoresSucursal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Limpiar()
    End Sub

    Private Sub TSEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEliminar.Click
        Try
            If cmbSucursal.SelectedValue > 0 Then
                ' A soft removal: status=0 hides the row from the grid query but keeps it, so a
                ' later save on the same branch reactivates it.
                cnx.manipuladorDatos("update sucursaldetalle set status=0, id_sucursalactualiza='" & IDSucursal & "', " & _
                                     "actualizacion=now() where id_sucursal='" & cmbSucursal.SelectedValue & "';", False)

                cnx.Bitacora(cmbSucursal.SelectedValue, "SUCURSALDETALLE", "UPDATE (BAJA)")

                Limpiar()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSEliminar_Click")
        End Try
    End Sub

    Private Sub gridSucursales_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridSucursales.CellDoubleClick
        If gridSucursales.RowCount > 0 Then
            TSEliminar.Enabled = True
            ' Column 0 holds id_sucursal. Selecting it in the combo only takes effect if that
            ' branch is among the combo's loaded items.
            cmbSucursal.SelectedValue = gridSucursales.Item(0, gridSucursales.CurrentRow.Index).Value
            txtNumRepartidores.Text = gridSucursales.Item("num_repartidores", gridSucursales.CurrentRow.Index).Value
            ' Grid cell values are assigned straight to the pickers, so each must convert to a
            ' date-time.
            TimeApertura.Value = gridSucursales.Item("hora_entrada", gridSucursales.CurrentRow.Index).Value
            TimeCierre.Value = gridSucursales.Item("hora_salida", gridSucursales.CurrentRow.Index).Value
            TimeServicio.Value = gridSucursales.Item("hora_serviciodomicilio", gridSucursales.CurrentRow.Index).Value
        End If
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Limpiar()
    End Sub

    Private Sub FormRepartidoresSucursal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            Call TSSalir_Click(sender, e)
        End If
        ' F1 goes through the same validation as the insert button.
        If e.KeyValue = Keys.F1 Then
            Call TSInsertar_Click(sender, e)
        End If
    End Sub

    Private Sub TimeApertura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TimeApertura.KeyPress
        ' Only TAB handling here, with no digit filter, unlike txtNumRepartidores.
        Call funciones.TAB(e)
    End Sub

    Private Sub TimeCierre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TimeCierre.KeyPress
        Call funciones.TAB(e)
    End Sub

    Private Sub TimeServicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TimeServicio.KeyPress
        Call funciones.TAB(e)
    End Sub

    Private Sub cmbSucursal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSucursal.KeyPress
        Call funciones.TAB(e)
    End Sub
End Class
