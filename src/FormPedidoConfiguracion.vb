Imports MySql.Data.MySqlClient
''' <summary>
''' Order configurations of this branch (pedidoconfiguracion) and their articles with quantity and
''' range (pedidoconfiguraciondetalle). On a date planned in FormPlaneacionPedidoDias, FormPedidos
''' takes CANTIDAD * RANGO of each article as its reorder level, so an article appears once per
''' configuration.
''' </summary>
Public Class FormPedidoConfiguracion
    ''' <summary>
    ''' The one connection wrapper for this form; it is passed to the Shared helpers, which keep no
    ''' state of their own.
    ''' </summary>
    Dim cnx As New ClassConexion
    Private WithEvents mClassArticulo As BusquedaGrid

    ''' <summary>
    ''' Runs sql with ?p0, ?p1... bound to valores and returns the rows it selects, if any.
    ''' </summary>
    Friend Shared Function Ejecutar(cnx As ClassConexion, sql As String, ParamArray valores() As Object) As DataTable
        Dim cmd As MySqlCommand = cnx.creadorSentencia(sql)
        ' Parameters are positional: the i-th value binds ?p(i), so the values must follow the
        ' placeholder numbers, and one value can serve a placeholder used twice, as ?p0 does in
        ' btnNueva_Click.
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("?p" & i, valores(i))
        Next
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter(cmd)
        ' Fill is used for every statement, including INSERT and DELETE, which select nothing and
        ' so return an empty table.
        da.Fill(dt)
        Return dt
    End Function

    Friend Shared Sub LlenarConfiguraciones(cnx As ClassConexion, combo As ComboBox)
        ' The display name is built in SQL from the id, so id 3 shows as CONFIGURACIÓN 3. Ordering
        ' by id lets btnNueva_Click find the newest configuration at the end of the list.
        combo.DataSource = Ejecutar(cnx, "SELECT id_pedidoconfiguracion AS ID, CONCAT('CONFIGURACIÓN ', id_pedidoconfiguracion) AS NOMBRE FROM pedidoconfiguracion WHERE id_sucursal = ?p0 ORDER BY id_pedidoconfiguracion;", IDSucursal)
        combo.DisplayMember = "NOMBRE"
        combo.ValueMember = "ID"
    End Sub

    Private Sub FormPedidoConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtArticulo, DataGridBusquedaArticulo)
            .AltoLista = 300
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 27
        End With
        ' Query errors here are only logged, so the form still opens, possibly with an empty combo
        ' and grid.
        Try
            LlenarConfiguraciones(cnx, cmbConfiguracion)
            MostrarDetalle()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "FormPedidoConfiguracion_Load")
        End Try
    End Sub

    Private Sub MostrarDetalle()
        DataGridDetalle.DataSource = Ejecutar(cnx, "SELECT pcd.id_articulo AS ID_ARTICULO, a.nombre AS ARTICULO, pcd.cantidad AS CANTIDAD, pcd.rango AS RANGO " &
                                                   "FROM pedidoconfiguraciondetalle pcd INNER JOIN articulo a ON (a.id_articulo = pcd.id_articulo) " &
                                                   "WHERE pcd.id_pedidoconfiguracion = ?p0 AND pcd.id_sucursal = ?p1 ORDER BY a.nombre;", If(cmbConfiguracion.SelectedValue, 0), IDSucursal)
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, so code that sets SelectedIndex, as
    ''' btnNueva_Click does, must call MostrarDetalle itself.
    ''' </summary>
    Private Sub cmbConfiguracion_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbConfiguracion.SelectionChangeCommitted
        MostrarDetalle()
    End Sub

    Private Sub btnNueva_Click(sender As Object, e As EventArgs) Handles btnNueva.Click
        Try
            ' The next id is counted per branch: with configurations 1 and 2 the new one is 3, and
            ' an empty branch gets 1. Ids repeat across branches, which is why every query also
            ' filters by id_sucursal.
            Ejecutar(cnx, "INSERT INTO pedidoconfiguracion (id_pedidoconfiguracion, id_sucursal) SELECT IFNULL(MAX(id_pedidoconfiguracion), 0) + 1, ?p0 FROM pedidoconfiguracion WHERE id_sucursal = ?p0;", IDSucursal)
            LlenarConfiguraciones(cnx, cmbConfiguracion)
            ' The new configuration has the highest id, so the ordered list puts it last.
            cmbConfiguracion.SelectedIndex = cmbConfiguracion.Items.Count - 1
            MostrarDetalle()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnNueva_Click")
        End Try
    End Sub

    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged
        Try
            ' Only articles with active inventory (status = 1) in this branch are offered.
            ' Clearing the text also clears the picked article id, so btnAgregar_Click refuses to
            ' add until one is picked again.
            If txtArticulo.Text.Length > 0 Then
                mClassArticulo.LlenarGrid(Ejecutar(cnx, "SELECT a.id_articulo AS NUM, a.nombre AS NOMBRE FROM articulo a INNER JOIN inventario i ON (i.id_articulo = a.id_articulo) " &
                                                        "WHERE i.id_sucursal = ?p0 AND i.status = 1 AND a.nombre LIKE ?p1 ORDER BY a.nombre;", IDSucursal, "%" & Trim(txtArticulo.Text) & "%"))
                mClassArticulo.m_DataGridView.Columns(0).Visible = False
                mClassArticulo.showList()
            Else
                lbIDArticulo.Text = ""
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtArticulo_TextChanged")
        End Try
    End Sub

    Private Sub DataGridBusquedaArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaArticulo.KeyPress
        ' Keys typed while the result grid has focus are sent to txtArticulo, which reruns the
        ' search through TextChanged. Backspace drops the last character, and other keys are
        ' ignored.
        If Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = " "c Then
            txtArticulo.Text &= e.KeyChar
        ElseIf e.KeyChar = Convert.ToChar(Keys.Back) And txtArticulo.Text.Length > 0 Then
            txtArticulo.Text = txtArticulo.Text.Substring(0, txtArticulo.Text.Length - 1)
        End If
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim cantidad, rango As Decimal
        ' Or does not short-circuit, so both TryParse calls run every time. An empty lbIDArticulo
        ' means no article has been picked.
        If cmbConfiguracion.SelectedValue Is Nothing Or lbIDArticulo.Text = "" Or Not Decimal.TryParse(txtCantidad.Text, cantidad) Or Not Decimal.TryParse(txtRango.Text, rango) Then
            ShowMessage.ShowMsg("ELIJA LA CONFIGURACIÓN Y EL ARTÍCULO, Y ESCRIBA LA CANTIDAD Y EL RANGO.", ShowMsgImage.Alert)
            Exit Sub
        End If
        Try
            ' An article already in the configuration is replaced.
            Ejecutar(cnx, "DELETE FROM pedidoconfiguraciondetalle WHERE id_pedidoconfiguracion = ?p0 AND id_sucursal = ?p1 AND id_articulo = ?p2;", cmbConfiguracion.SelectedValue, IDSucursal, lbIDArticulo.Text)
            Ejecutar(cnx, "INSERT INTO pedidoconfiguraciondetalle (id_pedidoconfiguracion, id_sucursal, id_articulo, cantidad, rango) VALUES (?p0, ?p1, ?p2, ?p3, ?p4);", cmbConfiguracion.SelectedValue, IDSucursal, lbIDArticulo.Text, cantidad, rango)
            txtArticulo.Text = ""
            ' txtRango is not cleared, so its value carries over to the next article.
            txtCantidad.Text = ""
            MostrarDetalle()
            txtArticulo.Focus()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnAgregar_Click")
        End Try
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' With no detail row selected, nothing is deleted.
        If DataGridDetalle.CurrentRow Is Nothing Then Exit Sub
        Try
            ' The article comes from the selected detail row, and the configuration comes from the
            ' combo.
            Ejecutar(cnx, "DELETE FROM pedidoconfiguraciondetalle WHERE id_pedidoconfiguracion = ?p0 AND id_sucursal = ?p1 AND id_articulo = ?p2;", cmbConfiguracion.SelectedValue, IDSucursal, DataGridDetalle.CurrentRow.Cells("ID_ARTICULO").Value)
            MostrarDetalle()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnEliminar_Click")
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
