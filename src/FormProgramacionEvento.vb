' Lets a user pick a client and save a scheduled event for them as a new row in
' programacionevento. The search fills the client id and branch from a client-and-phone list, then
' looks up the name from those two keys. Saving checks the required fields and builds one INSERT
' from the form. Queries and error logging go through the shared connection helper.
Imports MySql.Data.MySqlClient

Public Class FormProgramacionEvento
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private Sub FormProgramacionEvento_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        FormAltaClientes.formularioRetorna = "FormVentaNew"
        FormAltaClientes.TarjetaPuntos = ""
        FormAltaClientes.ShowDialog()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' The id is cleared first so a stale selection does not survive a search that picks
            ' nothing.
            lblIdCliente.Text = ""
            Dim consulta = "SELECT id_cliente,c.id_sucursal,CONCAT(nombre,' ', TRIM(apellido)) AS nombre,calle,numero,t.telefono FROM cliente c INNER JOIN telefono t ON t.id_telefono = c.id_telefono AND t.id_sucursal = c.id_sucursal;"
            ClassBusquedas.MuestraArticulo(cnx.DataTable(consulta), lblIdCliente, txtSucursal, 0, 1, Me, 5)
            ' The name is looked up only when the search left a branch value, and only active
            ' clients (status = 1) match.
            If txtSucursal.Text.Length > 0 Then
                consulta = " select concat(nombre, ' ',apellido) from cliente where status = 1 and id_cliente = '" & MySqlHelper.EscapeString(lblIdCliente.Text) & "' and id_sucursal = '" & MySqlHelper.EscapeString(txtSucursal.Text) & "'"
                txtCliente.Text = cnx.DevolverCAMPO(Me.Name, consulta)
            End If
        Catch ex As Exception
            ' On any error all three client fields are emptied together, so saving stays blocked
            ' until a new search succeeds.
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click_1")
            lblIdCliente.Text = ""
            txtSucursal.Text = ""
            txtCliente.Text = ""
        End Try
    End Sub

    Private Sub TSGenerar_Click(sender As Object, e As EventArgs) Handles TSGenerar.Click
        ' Checks run in the order client, address, package; only the first empty one is reported
        ' and focused, while information and anticipo may stay empty.
        If txtCliente.Text = "" Then
            ShowMsg("PORFAVOR ESCOJA UN CLIENTE")
            txtCliente.Focus()
        ElseIf txtDireccion.Text = "" Then
            ShowMsg("PORFAVOR ESCRIBA UNA DIRECCION DEL EVENTO")
            txtDireccion.Focus()
        ElseIf txtPaquete.Text = "" Then
            ShowMsg("PORFAVOR ESCRIBA LA INFORMACION SOBRE EL PAQUETE")
            txtPaquete.Focus()
        Else
            ' Each text value is escaped before being quoted into the SQL, fechaalta takes the
            ' server's current time, and the picker's date is converted by ConvertirFechaaMysql.
            Dim consulta = " INSERT INTO programacionevento SET id_cliente = '" + MySqlHelper.EscapeString(lblIdCliente.Text) + "',id_clientesucursal = '" + MySqlHelper.EscapeString(txtSucursal.Text) + "',fechaalta = NOW(),informacion = '" + MySqlHelper.EscapeString(txtInfo.Text) + "', paquete = '" + MySqlHelper.EscapeString(txtPaquete.Text) + "',anticipo = '" + MySqlHelper.EscapeString(txtAnticipo.Text) + "',direccion = '" + MySqlHelper.EscapeString(txtDireccion.Text) + "',diaevento = '" + funciones.ConvertirFechaaMysql(CStr(dtDia.Value)) + "'"
            cnx.manipuladorDatos(consulta, False)
        End If
    End Sub

    ''' <summary>
    ''' This handler does not fill the client fields after the dialog closes.
    ''' </summary>
    Private Sub btnAgregarCliente_Click(sender As Object, e As EventArgs) Handles btnAgregarCliente.Click
        FormAltaClientes.ShowDialog()
    End Sub
End Class
