Imports MySql.Data.MySqlClient

''' <summary>
''' Adds an article to this branch's inventory or changes its reorder point, minimum, maximum,
''' exit type, reminder and status. The article is picked with the search list (BusquedaGrid form
''' 28 writes its id to txtID and calls MostrarUnidadArticulo) or by double-clicking the list below.
''' </summary>
Public Class FormAltaInventario
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' Search list bound to txtNombreArticulo and DataGridBusqueda; it is created once in Load.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    ''' <summary>
    ''' True while the code itself writes the article name, so the search list does not open.
    ''' </summary>
    Private cargando As Boolean = False

    Private Sub FormAltaInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The guard keeps a second Load from binding another search list to the same controls.
        If mClassArticulo Is Nothing Then
            mClassArticulo = New BusquedaGrid
            With mClassArticulo
                .Iniciar(txtNombreArticulo, DataGridBusqueda)
                .AltoLista = 400
                .ColumnaDefault = 1
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 28
            End With
        End If
    End Sub

    Private Sub FormAltaInventario_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The combo is filled before Limpiar, which selects the first exit type only when items
        ' exist.
        cnx.LlenarCombo("SELECT ID_TIPOSALIDA, TIPO FROM tiposalida;", ComboTipoSalida, "TIPO", "ID_TIPOSALIDA")
        Limpiar()
        inventario.MuestraAltaInventario(DataGridInventario)
    End Sub

    Private Sub Limpiar()
        ' Clearing the name fires TextChanged; the flag stops that from opening the search list.
        cargando = True
        txtNombreArticulo.Clear()
        cargando = False
        txtID.Clear()
        txtUnidad.Clear()
        ' Numeric limits start at zero, and a new entry starts active.
        txtReorden.Text = "0"
        txtMinimo.Text = "0"
        txtMaximo.Text = "0"
        chkRecordar.Checked = False
        chkActivo.Checked = True
        If ComboTipoSalida.Items.Count > 0 Then ComboTipoSalida.SelectedIndex = 0
        txtNombreArticulo.Focus()
    End Sub

    ''' <summary>
    ''' Runs a parameterised query into a DataTable; if the command's connection is closed,
    ''' MySqlDataAdapter.Fill opens it and closes it again afterwards.
    ''' </summary>
    Private Function Consulta(sql As String, ParamArray parametros() As MySqlParameter) As DataTable
        Dim dt As New DataTable
        Dim cmd As MySqlCommand = cnx.creadorSentencia(sql)
        cmd.Parameters.AddRange(parametros)
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    Private Function TieneInventario() As Boolean
        ' Presence is checked per branch, so an article stocked elsewhere still counts as missing
        ' here; LIMIT 1 because only existence matters.
        Return Consulta("SELECT ID_INVENTARIO FROM inventario WHERE ID_ARTICULO = @articulo AND ID_SUCURSAL = @sucursal LIMIT 1;",
                        New MySqlParameter("@articulo", txtID.Text), New MySqlParameter("@sucursal", IDSucursal)).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Shows the unit of the article in txtID and, when the branch already has it in inventory,
    ''' its saved values.
    ''' </summary>
    Public Sub MostrarUnidadArticulo()
        Try
            ' Nothing is loaded while no article is chosen.
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The LEFT JOIN with IFNULL shows 'PIEZA' for an article with no unit; an unknown id
            ' returns no row and leaves txtUnidad as it was.
            Dim unidad As DataTable = Consulta("SELECT IFNULL(u.UNIDAD, 'PIEZA') FROM articulo a LEFT JOIN unidad u ON (u.ID_UNIDAD = a.ID_UNIDAD) WHERE a.ID_ARTICULO = @articulo;",
                                               New MySqlParameter("@articulo", txtID.Text))
            If unidad.Rows.Count > 0 Then txtUnidad.Text = unidad.Rows(0)(0).ToString

            ' Without an inventory row, the limit fields keep whatever they already held.
            If TieneInventario() Then
                With inventario
                    .iID_ARTICULO = txtID.Text
                    .DatosArticuloInventario()
                    ComboTipoSalida.SelectedValue = .iID_TIPOSALIDA
                    txtReorden.Text = .dREORDEN
                    txtMinimo.Text = .dMINIMO
                    txtMaximo.Text = .dMAXIMO
                    chkRecordar.Checked = .bRECORDAR
                    ' Status 1 is read as active; any other value unchecks the box.
                    chkActivo.Checked = (.iSTATUS = 1)
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarUnidadArticulo")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the branch's inventory row when there is none, otherwise updates it; then sets its
    ''' status. Returns False, saving nothing, when no article is chosen.
    ''' </summary>
    Public Function Guardar() As Boolean
        If Trim(txtID.Text) = "" Then
            ShowMessage.ShowMsg("SELECCIONE EL ARTÍCULO", ShowMsgImage.Alert)
            txtNombreArticulo.Focus()
            Return False
        End If
        With inventario
            .iID_ARTICULO = txtID.Text
            .iID_TIPOSALIDA = ComboTipoSalida.SelectedValue
            ' Val reads the leading number and ignores the rest: "12abc" gives 12 and "abc" gives
            ' 0.
            .dREORDEN = Val(txtReorden.Text)
            .dMINIMO = Val(txtMinimo.Text)
            .dMAXIMO = Val(txtMaximo.Text)
            .bRECORDAR = chkRecordar.Checked
            ' The existence check decides between insert and update, so saving twice updates the
            ' same row instead of adding another.
            If TieneInventario() Then
                .ActualizarArticuloInventario()
            Else
                .AltaArticuloInventario()
            End If
            ' Status is set by a separate call after the insert or update, so a new row also gets
            ' the chosen status.
            If chkActivo.Checked Then
                .ActivaArticuloInventario()
            Else
                .DesactivaArticuloInventario()
            End If
            ' The grid is refreshed before Limpiar clears the fields.
            .MuestraAltaInventario(DataGridInventario)
        End With
        Limpiar()
        Return True
    End Function

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try
            ' The message shows only when Guardar returns True; an exception is logged and, since
            ' Limpiar is not reached, the typed values remain.
            If Guardar() Then ShowMessage.ShowMsg("SE GUARDÓ EL ARTÍCULO EN EL INVENTARIO", ShowMsgImage.Info)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSNuevo_Click(sender As Object, e As EventArgs) Handles TSNuevo.Click
        Limpiar()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub txtNombreArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            ' Text written by code under the flag does not start a search.
            If cargando Then Exit Sub
            If txtNombreArticulo.Text.Length > 0 Then
                ' Matches anywhere in the name: typing "tor" lists every active article whose name
                ' contains it, sorted by name.
                mClassArticulo.LlenarGrid(Consulta("SELECT a.ID_ARTICULO AS NUM, a.NOMBRE, u.UNIDAD FROM articulo a LEFT JOIN unidad u ON (u.ID_UNIDAD = a.ID_UNIDAD) " &
                                                   " WHERE a.STATUS = 1 AND a.NOMBRE LIKE @nombre ORDER BY a.NOMBRE;",
                                                   New MySqlParameter("@nombre", "%" & txtNombreArticulo.Text & "%")))
                mClassArticulo.showList()
            Else
                ' Emptying the name also drops the chosen id, so Guardar then refuses to save.
                txtID.Clear()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtNombreArticulo_TextChanged")
        End Try
    End Sub

    Private Sub DataGridInventario_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridInventario.CellDoubleClick
        ' A double-click on the header row gives a RowIndex of -1.
        If e.RowIndex < 0 Then Exit Sub
        cargando = True
        ' The name is written under the flag so the search list stays closed, and txtID is set
        ' before MostrarUnidadArticulo reads it; the grid must have NOMBRE and ID_ARTICULO
        ' columns.
        txtNombreArticulo.Text = DataGridInventario.Rows(e.RowIndex).Cells("NOMBRE").Value.ToString
        cargando = False
        txtID.Text = DataGridInventario.Rows(e.RowIndex).Cells("ID_ARTICULO").Value.ToString
        MostrarUnidadArticulo()
    End Sub

    Private Sub FormAltaInventario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' A form-level KeyDown sees keys typed in child controls only when the form's KeyPreview
        ' is set.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
