''' <summary>
''' Lets a user look up an active employee of the current branch and change that employee's weekly
''' rest day, at most once per calendar week. On show, the form closes itself on Monday or Tuesday;
''' on other days it fills both day combos with ids 0 (LUNES) through 6 (DOMINGO). btnBuscar_Click
''' copies the chosen employee into hidden labels and the name box and selects the current rest day.
''' TSCambiar_Click then reads the payroll period, asks for confirmation and coordinator
''' authorization, checks the weekly limit, and writes the update and a history row. The labels
''' carry the employee between search and change, and sbLimpiar empties them afterwards.
''' </summary>
Public Class FormDescansoCambio
    Dim funciones As New ClassFunciones
    Dim cnx As New ClassConexion

    Private Sub sbLimpiar()
        Try
            lblidEmpleado.Text = ""
            lblIdSucursal.Text = ""
            lblDiaDescanso.Text = ""
            txtEmpleado.Text = ""
            ' Zero resets the combo to LUNES, the id the day list gives Monday.
            cmbActual.SelectedValue = 0
        Catch ex As Exception
            cnx.Log(ex.Message, "FormDescansoCambio", "sbLimpiar")
        End Try
    End Sub

    Private Sub TSCambiar_Click(sender As Object, e As EventArgs) Handles TSCambiar.Click
        Dim fechaini, fechafin As String
        ' On Monday or Tuesday the lookup date is moved back to the previous Sunday, so the period
        ' shown is the one that week belongs to; a Tuesday the 10th queries the 8th.
        If DateTime.Now.DayOfWeek = DayOfWeek.Monday Then
            ' Start and end come from two single-field queries on the same date.
            fechaini = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_inicio FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now.AddDays(-1)) & "' BETWEEN fecha_inicio AND fecha_fin;")
            fechafin = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_fin FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now.AddDays(-1)) & "' BETWEEN fecha_inicio AND fecha_fin;")
        Else
            If DateTime.Now.DayOfWeek = DayOfWeek.Tuesday Then
                fechaini = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_inicio FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now.AddDays(-2)) & "' BETWEEN fecha_inicio AND fecha_fin;")
                fechafin = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_fin FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now.AddDays(-2)) & "' BETWEEN fecha_inicio AND fecha_fin;")
            Else
                fechaini = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_inicio FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now) & "' BETWEEN fecha_inicio AND fecha_fin;")
                fechafin = cnx.DevolverCAMPO(Me.Name, "SELECT fecha_fin FROM nominas WHERE '" & funciones.ConvertirFechaaMysql(DateTime.Now) & "' BETWEEN fecha_inicio AND fecha_fin;")
            End If
        End If

        Dim r As DialogResult
        ' The period dates are only shown here; the update below does not use them.
        r = ShowMessage.ShowMsg("EL descanso aplicará para el periodo del " & fechaini & " al " & fechafin, "¿Está seguro de cambiarlo?", ShowMsgButtons.YesNo)
        If r = DialogResult.No Then
            Exit Sub
        End If
        FormAutorizaciones.opcion = "COORDINADOR"
        ' The authorization dialog reports its outcome through IDUsuarioSupervisor and
        ' IDUsuarioSupervisorSuc, and both still being zero means no authorization was given.
        FormAutorizaciones.ShowDialog()

        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
            Exit Sub
        End If

        Dim detalles As String = ""
        ' Returns 1 when the last change falls in this or a later week of the current year. A
        ' never-changed employee has a NULL date, so YEAR(NULL) makes the condition NULL and IF
        ' yields 0, allowing the change.
        If cnx.DevolverCAMPO("", "SELECT IF((IFNULL(WEEKOFYEAR(diadescansoactualizacion),0) >= WEEKOFYEAR(NOW())) AND YEAR(diadescansoactualizacion) = YEAR(NOW()),1,0) RESULTADO FROM empleados WHERE id_empleado = '" & lblidEmpleado.Text & "' AND id_sucursal = '" & lblIdSucursal.Text & "' AND status = 1;") > 0 Then
            ShowMessage.ShowMsg("YA SE HA CAMBIADO EL DIA DE DESCANSO PARA ESTE EMPLEADO EN ESTA SEMANA.", ShowMsgImage.Alert)
        Else
            ' cmbActual holds the day loaded by the search, so this rejects a no-op change.
            If cmbActual.SelectedValue = cmbNuevo.SelectedValue Then
                ShowMessage.ShowMsg("SELECCIONE UN DIA DISTINTO AL DIA ACTUAL QUE TIENE LA PERSONA DE DESCANSO.", ShowMsgImage.Exclamation)
                Exit Sub
            End If
            ' Stamping diadescansoactualizacion with NOW() is what the weekly check above reads
            ' next time, and the history insert follows only after the update has been issued.
            cnx.manipuladorDatos("UPDATE empleados SET diadescanso = '" & cmbNuevo.SelectedValue & "', diadescansoactualizacion = NOW(),actualizacion = NOW(), id_sucursalactualiza = '" & IDSucursal & "'" & " WHERE id_empleado = '" & lblidEmpleado.Text & "' AND id_sucursal = '" & lblIdSucursal.Text & "'", False)
            cnx.manipuladorDatos("INSERT INTO historial_descansos SET id_sucursal = '" & IDSucursal & "', id_empleado = '" & lblidEmpleado.Text & "', id_empleadosucursal = '" & lblIdSucursal.Text & "'" & " ,fechaalta = NOW(), diadescanso = '" & cmbNuevo.SelectedValue & "'", False)
            ShowMessage.ShowMsg("EL DIA DE DESCANSO HA SIDO MODIFICADO", ShowMsgImage.Info)
            sbLimpiar()
        End If

    End Sub

    Private Sub FormDescansoCambio_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Both week days are refused here, matching the date shift used when reading the payroll
        ' period.
        If (DateTime.Now.DayOfWeek = DayOfWeek.Monday) Or (DateTime.Now.DayOfWeek = DayOfWeek.Tuesday) Then
            MsgBox("NO SE PUEDE CAMBIAR EL DIA DE DESCANSO LOS DIAS LUNES Y MARTES YA QUE CORRESPONDEN A LA SEMANA ANTERIOR.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "AVISO")
            Me.Close()
        Else
            ' The ids match the CASE mapping in btnBuscar_Click, so a stored diadescanso selects
            ' the right entry.
            Dim str As String = "SELECT 0 AS ID,'LUNES' AS DIA UNION SELECT 1 AS id,'MARTES' AS dia UNION SELECT 2 AS id,'MIERCOLES' AS dia UNION SELECT 3 AS id,'JUEVES' AS dia  UNION SELECT 4 AS id,'VIERNES' AS dia UNION SELECT 5 AS id,'SABADO' AS dia UNION SELECT 6 AS id,'DOMINGO' AS dia"
            cnx.LlenarCombo(str, cmbActual, "DIA", "ID")
            cnx.LlenarCombo(str, cmbNuevo, "DIA", "ID")
        End If

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim sql As String
        sql = "SELECT e.id_empleado,e.id_sucursal,e.diadescanso ,CASE e.diadescanso " &
            "   WHEN 0 THEN 'LUNES' WHEN 1 THEN 'MARTES' WHEN 2 THEN 'MIERCOLES' " &
            "  WHEN 3 THEN 'JUEVES' WHEN 4 THEN 'VIERNES' WHEN 5 THEN 'SABADO' WHEN 6 THEN 'DOMINGO' END AS 'dia descanso',CONCAT(e.nombre, ' ', e.apellido) AS nombre FROM usuario U INNER JOIN tipousuario tu ON (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) INNER JOIN empleados e ON e.id_usuario = u.id_usuario AND e.id_usuariosucursal = u.id_sucursal INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = e.id_sucursal) WHERE e.id_sucursalactiva = '" & IDSucursal & "' " &
            "/*AND (TU.cajero = 1 OR STIMER = 1 OR REPARTIDOR = 1 OR COORDINADORSUCURSALSUPLENTE = 1 OR COORDINADORSUCURSAL)*/ " &
            " AND e.STATUS = 1 AND u.status = 1;"

        ' Controls and column indexes pair by position: 0 to lblidEmpleado, 1 to lblIdSucursal, 2
        ' to lblDiaDescanso, 4 to txtEmpleado; column 3, the day name, is not copied.
        Dim fg() As Control = {lblidEmpleado, lblIdSucursal, lblDiaDescanso, txtEmpleado}
        Dim Col() As Integer = {0, 1, 2, 4}
        ClassBusquedas.Busqueda(cnx.DataTable(sql), fg, Col, Me, 5, True)

        ' When the label is empty or not numeric, the combo falls back to 0.
        If IsNumeric(lblDiaDescanso.Text) Then
            cmbActual.SelectedValue = CInt(lblDiaDescanso.Text)
        Else
            cmbActual.SelectedValue = 0
        End If
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormDescansoCambio_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form without saving, like TSSalir.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
