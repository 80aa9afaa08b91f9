' Lets the user pick a production-level record for the current branch and add or subtract a
' quantity from it, and lists today's captured detail entries. Text typed into txtProducto drives
' a search grid through mClassArticulo. Choosing a product fills lblIdNivelesProduccion, and
' btnAgregar_Click needs that key before it builds its UPDATE. The radio buttons choose the sign:
' production and entry add, loss and exit subtract. limpiar resets the inputs after each save and
' when the form is first shown, leaving production selected.
Imports MySql.Data.MySqlClient

Public Class FormNivelesProduccion
    Dim cnx As New ClassConexion()
    Public Funciones As New ClassFunciones
    ''' <summary>
    ''' Created in Load, then fed fresh rows by txtProducto_TextChanged whenever the search text is
    ''' non-empty.
    ''' </summary>
    Dim WithEvents mClassArticulo As BusquedaGrid

    Private Sub FormNivelesProduccion_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mClassArticulo = New BusquedaGrid
            With mClassArticulo
                .Iniciar(txtProducto, DataGridBusquedaCodigo)
                .AltoLista = 400
                .ColumnaDefault = enumListadoArticulo.PRODUCTO_NOMBRE
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = enumFormasBuscar.NIVELES_PRODUCCION
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormNivelesProduccion_Load")
        End Try
    End Sub


    Private Sub FormNivelesProduccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub FormNivelesProduccion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape first hides the captured-list panel if it is open, so only a second Escape closes
        ' the form.
        If e.KeyCode = Keys.Escape And Panel1.Visible = True Then
            Panel1.Visible = False
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim Query As String
        Dim msg As String = "CANTIDAD AGREGADA CORRECTAMENTE"
        Dim Signo As String
        Try
            ' An empty label means no product was chosen from a search list, so typed text alone
            ' cannot be saved.
            If lblIdNivelesProduccion.Text = "" Then
                ShowMessage.ShowMsg("PORFAVOR ESCOGA UN PRODUCTO")
                Exit Sub
            End If

            ' Plus is the default and stays when no option is checked.
            Signo = "+"

            If txtProducto.Text.Length <= 0 Then
                ShowMessage.ShowMsg("PORFAVOR ESCRIBA EL PRODUCTO")
                txtProducto.Focus()
                Exit Sub
            End If

            If txtCantidad.Text.Length <= 0 Then
                ShowMessage.ShowMsg("PORFAVOR ESCRIBA LA CANTIDAD A AGREGAR")
                txtCantidad.Focus()
                Exit Sub
            End If

            ' The checks run in order, so a later checked option overrides an earlier one; only
            ' loss and exit switch the message to the decrease text.
            If rbProduccion.Checked = True Then
                Signo = "+"
            End If

            If rbMerma.Checked = True Then
                Signo = "-"
                msg = "CANTIDAD DISMINUIDA CORRECTAMENTE"
            End If


            If rbSalida.Checked = True Then
                Signo = "-"
                msg = "CANTIDAD DISMINUIDA CORRECTAMENTE"
            End If

            If rbEntrada.Checked = True Then
                Signo = "+"
            End If

            ' The quantity is sent as a quoted string for MySQL to convert. For example, cantidad
            ' 10 with loss and "2.5" becomes 10 - '2.5' = 7.5. The WHERE limits the change to
            ' active rows of the user's branch, and the success message shows even if no row
            ' matched.
            Query = "UPDATE nivelesproduccion SET cantidad = cantidad " & Signo & " '" & MySqlHelper.EscapeString(txtCantidad.Text) & "', actualizacion = NOW()" & _
            ",id_usuarioactualiza = '" & IDUsuario & "',id_sucursalactualiza = '" & IDSucursal & "'" & _
            " WHERE id_nivelesproduccion = '" & MySqlHelper.EscapeString(lblIdNivelesProduccion.Text) & "'" & _
            " AND id_sucursal = '" & IDSucursal & "'" & _
            " AND status = 1"
            cnx.manipuladorDatos(Query, False)

            ShowMessage.ShowMsg(msg, ShowMsgImage.Info)
            limpiar()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAgregar_Click")
        End Try
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        Funciones.SoloNumeros(e)
        Funciones.SoloUnPunto(txtCantidad.Text, e, True)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Passes the unfiltered table and names the label and text box that receive the chosen
        ' row's id and name.
        ClassBusquedas.MuestraArticulo(DataTableArticulos(), lblIdNivelesProduccion, txtProducto,
                                       enumListadoArticulo.ID_PRODUCTO, enumListadoArticulo.PRODUCTO_NOMBRE, Me, 5)
    End Sub

    Private Sub txtProducto_TextChanged(sender As Object, e As EventArgs) Handles txtProducto.TextChanged
        With mClassArticulo
            ' Each keystroke re-queries with the LIKE filter. Clearing the box runs no query and
            ' leaves the last list as it was.
            If txtProducto.Text.Length > 0 Then
                .LlenarGrid(DataTableArticulos(True))
                .m_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .showList()
            Else
            End If
        End With
    End Sub


    ''' <summary>
    ''' Returns an empty table when a MySqlException is caught; other exceptions pass to the caller.
    ''' With Filtrar False, it returns every active row of the branch.
    ''' </summary>
    Private Function DataTableArticulos(Optional Filtrar As Boolean = False) As DataTable
        Dim dt As New DataTable
        Dim Query As String = ""
        Dim Filtro As String
        Try
            If Filtrar Then
                ' The escaped text is wrapped in % for a substring match, so "pan" also finds
                ' "empanada".
                Filtro = " AND nombre LIKE '%" & MySqlHelper.EscapeString(txtProducto.Text) & "%'"
            Else
                Filtro = ""
            End If

            Query = " SELECT n.id_nivelesproduccion,a.id_articulo,a.nombre FROM nivelesproduccion n INNER JOIN articulo a ON a.id_articulo = n.id_articulo" & _
                    " WHERE id_sucursal = '" & IDSucursal & "'" & Filtro & " AND n.status = 1"
            dt = cnx.DataTable(Query)
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTableSucursal")
        End Try
        Return dt
    End Function

    Private Sub limpiar()
        txtProducto.Text = ""
        txtCantidad.Text = ""
        lblIdNivelesProduccion.Text = ""
        rbMerma.Checked = False
        rbSalida.Checked = False
        rbEntrada.Checked = False
        rbProduccion.Checked = True
    End Sub

    ''' <summary>
    ''' Forwards typing from the grid to txtProducto so the search can go on while the grid has
    ''' focus. Each change re-runs the search through TextChanged.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
            txtProducto.Text = txtProducto.Text + e.KeyChar
        ElseIf e.KeyChar = Convert.ToChar(8) Then
            If Not (txtProducto.Text.Length = 0) Then
                txtProducto.Text = Mid(txtProducto.Text, 1, Len(txtProducto.Text) - 1)
            End If
        ElseIf e.KeyChar = Convert.ToChar(32) Then
            txtProducto.Text = txtProducto.Text + " "
        End If
    End Sub

    Private Sub FormNivelesProduccion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the form always opens with cleared fields and production
        ' selected.
        limpiar()
    End Sub

    Private Sub btnCapturado_Click(sender As Object, e As EventArgs) Handles btnCapturado.Click
        Dim Query As String
        Dim dr As MySqlDataReader
        Dim datos As String
        Try
            lbCapturado.Items.Clear()
            Panel1.Visible = True
            ' Only today's active detail rows with a positive captured amount are listed.
            Query = "SELECT TIME(fechaalta), capturado FROM nivelesproducciondetalle WHERE capturado > 0 AND DATE(fechaalta) = DATE(NOW()) AND status = 1;"
            dr = cnx.consulta(Query)
            datos = ""
            While dr.Read()
                ' Time and amount are joined with fixed padding into one list box string.
                datos = dr.GetValue(0).ToString & "                                " & dr.GetValue(1)
                lbCapturado.Items.Add(datos)
            End While
            ' The reader is closed before Desconecta, so the connection is released only after all
            ' rows are read.
            dr.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCapturado_Click")
        End Try
    End Sub


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs)
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the panel, the same effect as the first Escape.
    ''' </summary>
    Private Sub pbtnCerrar_Click(sender As Object, e As EventArgs) Handles pbtnCerrar.Click
        Panel1.Visible = False
    End Sub
End Class
