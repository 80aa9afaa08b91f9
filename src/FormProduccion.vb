''' <summary>
''' Produces a composite article. The user picks the article by name through an incremental search
''' grid, and the form loads its components into DataGridProduccion and totals their cost. On
''' confirmation, it inserts a zero-stock INVENTARIO row for the current branch for each component
''' that devolverRegistro does not find, then records the production movement through
''' ClassInventario. The shared Inventario object carries the article ID, quantity, movement type,
''' details and cost between ComprobarCompuestos, Alta and Producir, so its properties must be set
''' before each of its calls. InventarioTable is the grid's data source, and Limpiar empties it to
''' reset the form.
''' </summary>
Public Class FormProduccion
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim perfil As New ClassPerfiles
    Public insertar As Boolean
    Dim Inventario As New ClassInventario
    ''' <summary>
    ''' Data source that limpiargrid binds to DataGridProduccion; its columns are added once, in
    ''' CrearDataTableProduccion.
    ''' </summary>
    Dim InventarioTable As New DataTable("Inventario")
    Dim InventarioRow As DataRow = InventarioTable.NewRow

    ''' <summary>
    ''' Declared WithEvents so its events can be handled here; it is created and configured in the
    ''' Load handler.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid

    Private Sub FormProduccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Limpiar runs before the columns exist; limpiargrid only binds and clears the still-empty
        ' table, so this order does no harm.
        Limpiar()
        CrearDataTableProduccion()
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtNombre, DataGridBusquedaCodigo)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 15
        End With
    End Sub
    Private Sub CrearDataTableProduccion()
        ' Makes the method idempotent, since adding an existing column name to a DataTable throws.
        If InventarioTable.Columns.Contains("ID_ARTICULO") Then Exit Sub
        With InventarioTable
            .Columns.Add("ID_ARTICULO", Type.GetType("System.String"))
            .Columns.Add("NOMBRE", Type.GetType("System.String"))
            .Columns.Add("CANTIDAD", Type.GetType("System.String"))
            .Columns.Add("UNIDAD", Type.GetType("System.String"))
            .Columns.Add("EXISTEINVENTARIO", Type.GetType("System.String"))
        End With
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The search dialog fills lblIDCompuesto and txtNombre; components are then loaded only if
        ' an ID was set.
        ClassBusquedas.MuestraProveedor(Inventario.DataInventarioProduccion(""), lblIDCompuesto, txtNombre, 0, 1, Me, 5)
        MostrarArticulosCompuesto()
    End Sub
    Sub MostrarArticulosCompuesto()


        Try
            ' An empty ID means no article was chosen, so nothing is loaded.
            If lblIDCompuesto.Text.Length > 0 Then

                ComprobarCompuestos()

            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Only MySQL errors are caught here; any other exception goes back to the caller.
            cnx.Log(ex.Message, Me.Name, "MostrarArticulosCompuesto")

        End Try

    End Sub
    Private Sub TSInsertar_Click(sender As Object, e As EventArgs) Handles TSProducir.Click
        Alta()
    End Sub
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    Private Sub Alta()
        Try
            If ShowMessage.ShowMsg("¿DESEA DAR PRODUCCIÓN AL PRODUCTO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                If DataGridProduccion.RowCount > 0 Then
                    ' An empty quantity is accepted and defaults to 1. The string-to-number
                    ' comparison makes VB convert the text, so non-numeric text throws and lands
                    ' in the general Catch below, while a zero quantity does nothing at all.
                    If txtCantidad.Text.Length = 0 OrElse txtCantidad.Text > 0 Then
                        With Inventario
                            .iID_ARTICULO = lblIDCompuesto.Text
                            If txtCantidad.Text.Length > 0 Then
                                .dCANTIDADNECESARIA = txtCantidad.Text
                            Else
                                .dCANTIDADNECESARIA = 1
                                ' The default is written back because Producir later reads
                                ' txtCantidad for dCANTIDAD.
                                txtCantidad.Text = .dCANTIDADNECESARIA
                            End If

                            ' Reloads the component rows for the current quantity before Producir
                            ' loops over them.
                            .MostrarArticulosCompuesto(DataGridProduccion)

                            If Not Producir() Then
                                ShowMessage.ShowMsg("NO SE GUARDÓ LA PRODUCCIÓN, COMUNICATE A SORPORTE POR FAVOR", ShowMsgImage.Alert)
                            Else
                                ShowMessage.ShowMsg("SE GUARDÓ LA PRODUCCIÓN CON ÉXITO", ShowMsgImage.Info)
                            End If

                        End With
                    End If

                Else
                    ShowMessage.ShowMsg("EL ARTÍCULO DE PRODUCCIÓN NO TIENE COMPUESTOS.", ShowMsgImage.Alert)
                    Exit Sub
                End If



            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "Alta")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "Alta")
        End Try

    End Sub
    Function Producir() As Boolean
        Try
            ' Each component shown in the grid must have an inventory row at branch IDSucursal
            ' before the movement is written.
            For Each row As DataGridViewRow In DataGridProduccion.Rows

                If Not cnx.devolverRegistro(Me.Name, " SELECT * FROM INVENTARIO WHERE ID_ARTICULO = " & row.Cells("ID_ARTICULO").Value & " " & " AND ID_SUCURSAL = " & IDSucursal & ";") Then

                    ' New rows start with EXISTENCIA 0 and fixed reorder, minimum and maximum
                    ' values of 1.
                    cnx.manipuladorDatos(
                            " INSERT INTO INVENTARIO SET  ID_ARTICULO = " & row.Cells("ID_ARTICULO").Value & ", " &
                            " ID_SUCURSAL = " & IDSucursal & ", " &
                            " EXISTENCIA= " & 0 & "," &
                            "ID_TIPOSALIDA=" & 1 & "," &
                            "REORDEN=" & 1 & "," &
                            "MINIMO=" & 1 & "," &
                            "MAXIMO=" & 1 & "," &
                            "STATUS=" & 1 & "," &
                            "FECHAALTA=NOW()," &
                            "RECORDAR=0" & " ;", False)
                End If


            Next

            With Inventario
                .iID_ARTICULO = lblIDCompuesto.Text
                .dCANTIDAD = txtCantidad.Text
                ' Uses the active movement type flagged PRODUCCION; a result of 0 aborts with
                ' False, but the inventory rows inserted above stay.
                .iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO(Me.Name, "select ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE PRODUCCION=1 AND STATUS=1;")
                If .iID_TIPOMOVIMIENTOINVENTARIO = 0 Then Return False
                .sDETALLES = txtDetalles.Text
                ' A details text that is only a single apostrophe is stored as empty.
                If .sDETALLES = "'" Then
                    .sDETALLES = ""
                End If
                .dCosto = txtCosto.Text
                ' Inventario.Producir does the actual write, and the form is reset only when it
                ' succeeds.
                If Not .Producir() Then Return False
                Limpiar()
            End With

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "FormProduccion", "Producir")
            Return False
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "FormProduccion", "Producir")
            Return False
        End Try
        ' Reached only when no exception occurred and both checks passed.
        Return True
    End Function
    Sub Limpiar()
        funciones.RecorrerControles(Me, False)
        txtNombre.Focus()
        limpiargrid()
        ' The cost box is reset to "0" rather than left blank.
        txtCosto.Text = "0"
    End Sub
    Private Sub limpiargrid()

        ' Rebinding first ensures the cast below gets InventarioTable; clearing its rows also
        ' empties the grid.
        Me.DataGridProduccion.DataSource = InventarioTable
        Dim tabla As DataTable = CType(Me.DataGridProduccion.DataSource, DataTable)
        tabla.Rows.Clear()
    End Sub
    Private Sub txtID_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloUnPunto(lblIDCompuesto.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub
    Private Sub txtID_KeyUp(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            btnBuscar_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridProduccion_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridProduccion.CellFormatting
        ' Runs for every formatted cell; the details box is enabled only while GridRojo returns
        ' True for the EXISTEINVENTARIO column.
        If funciones.GridRojo(Me.DataGridProduccion, "EXISTEINVENTARIO") Then
            txtDetalles.Enabled = True
            lblDetalles.ForeColor = Color.Black
        Else
            txtDetalles.Enabled = False
            lblDetalles.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Limpiar()
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    Private Sub FormProduccion_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtNombre.Focus()
        Dim perfil As New ClassPerfiles

        With Me.DataGridProduccion
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        End With
    End Sub

    Private Sub txtCantidad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCantidad.KeyDown
        ' Enter with a quantity reloads the components and cost, then goes through the same
        ' confirmation as the Producir button.
        If e.KeyCode = Keys.Enter And txtCantidad.Text.Length > 0 Then
            ComprobarCompuestos()
            TSInsertar_Click(sender, e)
        End If
    End Sub

    Private Sub ComprobarCompuestos()
        With Me.Inventario
            .iID_ARTICULO = lblIDCompuesto.Text
            If txtCantidad.Text.Length > 0 Then
                .dCANTIDADNECESARIA = txtCantidad.Text
            Else
                .dCANTIDADNECESARIA = 1
                txtCantidad.Text = .dCANTIDADNECESARIA
            End If
            ' With no components, the grid is cleared and the method exits before the cost is
            ' recalculated, so txtCosto keeps its previous value.
            If Not .ComprobarArticulosCompuesto() Then
                ShowMessage.ShowMsg("EL ARTÍCULO QUE QUIERE PRODUCIR AUN NO TIENE COMPUESTOS", ShowMsgImage.Alert)
                txtNombre.Focus()
                limpiargrid()
                Exit Sub
            End If
            .MostrarArticulosCompuesto(DataGridProduccion)
            ' The Double total is converted to text for the cost box.
            txtCosto.Text = calcularCosto()
        End With
    End Sub

    Private Function calcularCosto() As Double
        Dim Suma As Double = 0.0
        Try

            For Each row As DataGridViewRow In DataGridProduccion.Rows
                ' Null costs count as 0, so costs 12.5, null and 7.5 give 20. An exception returns
                ' the partial sum gathered so far.
                If row.Cells("COSTO").Value IsNot DBNull.Value Then
                    Suma += row.Cells("COSTO").Value
                Else
                    Suma += 0.0
                End If

            Next
        Catch ex As Exception
            Return Suma
        End Try

        Return Suma
    End Function
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            ' Keys typed while the result grid has focus are added to txtNombre, so the search
            ' keeps narrowing.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtNombre.Text = txtNombre.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtNombre.Text.Length > 0 Then
                    ' Backspace drops the last character: Mid("ABC", 1, 2) gives "AB".
                    txtNombre.Text = Mid(txtNombre.Text, 1, Len(txtNombre.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtNombre.Text = txtNombre.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        Try
            If txtNombre.Text.Length > 0 Then
                With mClassArticulo
                    If txtNombre.Text.Length > 0 Then

                        ' The name is trimmed, and backslashes and apostrophes are escaped before
                        ' being put inside the MySQL LIKE literal.
                        .LlenarGrid(Inventario.DataInventarioProduccion(" AND NOMBRE like '%" & Trim(txtNombre.Text).Replace("\", "\\").Replace("'", "''") & "%' "))
                        .showList()
                    Else
                        lblIDCompuesto.Text = ""
                    End If
                End With
            Else
                ' Clearing the name resets the whole form, including the component grid.
                Limpiar()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "txtNombre_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtNombre_TextChanged")
        End Try

    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        funciones.TAB(e)
    End Sub


    Private Sub FormProduccion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same path as the exit button.
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
    End Sub
End Class
