Imports MySql.Data.MySqlClient

''' <summary>
''' Menu "Préstamo de caja": lends cash from the till to a branch user (a `prestamo` row with
''' cobrado = 0) and marks a loan as paid back (cobrado = 1). Uncollected loans of the day block the
''' driver's cash withdrawal and the cuts (ClassVenta.prestamoPendiente / prestamoGralPendiente).
''' </summary>
Public Class FormPrestamosCajaSucursal
    ''' <summary>
    ''' One connection object is shared by the queries, inserts and updates in this form; each
    ''' method opens and closes it around its own command.
    ''' </summary>
    Dim cnx As New ClassConexion()
    ''' <summary>
    ''' Used only to filter keystrokes in txtMonto.
    ''' </summary>
    Private funciones As New ClassFunciones()

    Private Sub FormPrestamosCajaSucursal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            ' The bound list must expose nombre, id_usuario and id_sucursal; btnPrestar reads
            ' id_sucursal from the selected row.
            cmbUsuario.DataSource = FormSeleccionarUsuarioRetiro.usuariosSucursal()
            cmbUsuario.DisplayMember = "nombre"
            cmbUsuario.ValueMember = "id_usuario"
            ' No user is preselected, so btnPrestar's SelectedIndex check forces an explicit
            ' choice.
            cmbUsuario.SelectedIndex = -1
            txtMonto.Text = ""
            mostrarPrestamos()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormPrestamosCajaSucursal_Shown")
        End Try
    End Sub

    Private Sub mostrarPrestamos()
        gridPrestamos.DataSource = consultarPrestamos()
        ' The id column stays in the data because btnCobrar reads it from the current row.
        gridPrestamos.Columns("id_prestamo").Visible = False
    End Sub

    ''' <summary>Today's active loans of this branch.</summary>
    Public Function consultarPrestamos() As DataTable
        Dim dt As New DataTable
        ' Paid and pending loans from today both appear, labelled by estado. IFNULL on apellido
        ' keeps the name from turning NULL when the surname is missing; for example, "ANA" with no
        ' surname gives "ANA ". The join uses user id and user branch together, the same pair
        ' guardarPrestamo stores.
        Dim cmd As New MySqlCommand("SELECT p.id_prestamo, DATE_FORMAT(p.fechaalta, '%H:%i') AS hora, concat(u.nombre,' ',ifnull(u.apellido,'')) AS usuario, " &
                                    " p.montoprestamo AS monto, if(p.cobrado = 1, 'COBRADO', 'PENDIENTE') AS estado FROM prestamo p " &
                                    " LEFT JOIN usuario u ON (u.id_usuario = p.id_usuarioprestamo AND u.id_sucursal = p.id_usuarioprestamosucursal) " &
                                    " WHERE p.id_sucursal = @sucursal AND p.status = 1 AND date(p.fechaalta) = curdate() ORDER BY p.id_prestamo;", cnx.conexion)
        cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
        Dim da As New MySqlDataAdapter(cmd)
        ' Fill opens the connection if it is closed; Desconecta then releases it.
        da.Fill(dt)
        cnx.Desconecta()
        Return dt
    End Function

    ''' <summary>Writes a new uncollected loan. Returns its id, 0 on error.</summary>
    Public Function guardarPrestamo(ByVal idUsuarioPrestamo As Integer, ByVal idUsuarioPrestamoSuc As Integer, ByVal monto As Decimal) As Integer
        Try
            ' cobrado = 0 is what makes the loan count as pending. The lending branch comes from
            ' IDSucursal, while the user's own branch is stored separately.
            Dim cmd As New MySqlCommand("INSERT INTO prestamo SET id_sucursal = @sucursal, id_usuarioprestamo = @usuario, id_usuarioprestamosucursal = @usuariosuc, " &
                                        " montoprestamo = @monto, cobrado = 0, fechaalta = now(), status = 1;", cnx.conexion)
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@usuario", idUsuarioPrestamo)
            cmd.Parameters.AddWithValue("@usuariosuc", idUsuarioPrestamoSuc)
            cmd.Parameters.AddWithValue("@monto", monto)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' LastInsertedId is the generated id_prestamo. Callers treat any value above 0 as
            ' success.
            Return CInt(cmd.LastInsertedId)
        Catch ex As Exception
            ' Closing here keeps a failed insert from leaving the shared connection open.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "guardarPrestamo")
            Return 0
        End Try
    End Function

    ''' <summary>Marks the loan as paid back.</summary>
    Public Function cobrarPrestamo(ByVal idPrestamo As Integer) As Boolean
        Try
            ' The branch and status filters keep this from touching another branch's or an
            ' inactive loan.
            Dim cmd As New MySqlCommand("UPDATE prestamo SET cobrado = 1 WHERE id_prestamo = @prestamo AND id_sucursal = @sucursal AND status = 1;", cnx.conexion)
            cmd.Parameters.AddWithValue("@prestamo", idPrestamo)
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cnx.Conecta()
            Dim filas As Integer = cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' False means no row matched, so btnCobrar leaves the grid as it is.
            Return filas > 0
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "cobrarPrestamo")
            Return False
        End Try
    End Function

    Private Sub btnPrestar_Click(sender As Object, e As EventArgs) Handles btnPrestar.Click
        Dim monto As Decimal
        If cmbUsuario.SelectedIndex < 0 Then
            ShowMessage.ShowMsg("SELECCIONE EL USUARIO AL QUE SE PRESTA.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' TryParse rejects text that is not a number, and zero or negative amounts are refused as
        ' well.
        If Not Decimal.TryParse(Trim(txtMonto.Text), monto) OrElse monto <= 0 Then
            txtMonto.Focus()
            ShowMessage.ShowMsg("ESCRIBE EL MONTO DEL PRÉSTAMO, POR FAVOR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' The selected item is cast to a DataRowView, so the bound source must yield rows. The
        ' user's branch is taken from that row, not from IDSucursal.
        Dim fila As DataRowView = CType(cmbUsuario.SelectedItem, DataRowView)
        ' A failed save shows nothing here; guardarPrestamo has already logged the error and
        ' returned 0.
        If guardarPrestamo(CInt(fila("id_usuario")), CInt(fila("id_sucursal")), monto) > 0 Then
            ShowMessage.ShowMsg("PRÉSTAMO GUARDADO CON ÉXITO.", ShowMsgImage.Info)
            txtMonto.Text = ""
            mostrarPrestamos()
        End If
    End Sub

    Private Sub btnCobrar_Click(sender As Object, e As EventArgs) Handles btnCobrar.Click
        If gridPrestamos.CurrentRow Is Nothing Then
            ShowMessage.ShowMsg("SELECCIONE EL PRÉSTAMO A COBRAR.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' The prompt shows the row's amount, and only a Yes answer marks the loan as paid.
        If ShowMessage.ShowMsg("¿SE RECIBIÓ EL PAGO DEL PRÉSTAMO DE $ " & gridPrestamos.CurrentRow.Cells("monto").Value & "?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
            If cobrarPrestamo(CInt(gridPrestamos.CurrentRow.Cells("id_prestamo").Value)) Then mostrarPrestamos()
        End If
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonto.KeyPress
        ' These filters only limit what can be typed; btnPrestar still parses and range-checks the
        ' text.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtMonto.Text), e, True)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FormPrestamosCajaSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
