' Records a dated increase for automatic orders. The form lists the current branch's active
' inventory items whose area is supplied by a chosen supplier branch, and the user sets a
' percentage or a quantity per item, or for every row at once. Saving writes one aumentopedido
' header and one aumentopedido_detalle row for each item whose increase is above zero.
' MostrarArticulos loads the rows, and each reload resets both increase cells to 0. Combo decides
' which increase column is visible, and both bulk loading and saving act on that visible column.
' All database work goes through the shared cnx object, which each method connects and disconnects
' around its own commands.
Imports MySql.Data.MySqlClient
Public Class FormDiasFestivos
    Dim Funciones As New ClassFunciones
    ''' <summary>
    ''' Shared connection helper: every database method here calls Conecta or a helper, and then
    ''' Desconecta, on this one instance.
    ''' </summary>
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Declared WithEvents so that assigning the current editing control in
    ''' dgvArticulos_EditingControlShowing attaches cellTextBox_KeyPress to it automatically, and
    ''' assigning Nothing detaches the handler.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Holds two meanings over the form's life: the value from ultimo_id shown on load, and then
    ''' the id generated by the header insert in TSGuardar_Click, which InsertarDetalle reads.
    ''' </summary>
    Public LastID As Integer
    Private Sub FormDiasFestivos_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown


        ' The value from ultimo_id is only displayed as the folio; the saved header later receives
        ' its id from the database.
        LastID = cnx.ultimo_id("aumentopedido", "lannenex")
        txtIdFestivo.Text = LastID

        ' The increase-type combos must be filled before Combo runs below, because Combo reads
        ' cmb_TipoAumento.SelectedValue.
        llenarCombo()
        ' Both combos list the same supplier branches, taken from areas joined to sucursal and
        ' grouped so that each branch appears once; ComboTipoArticulo serves per-item mode and
        ' cmb_Area serves general mode.
        cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) GROUP BY S.ID_SUCURSAL;", ComboTipoArticulo, "NOMBRE", "ID_SUCURSAL")
        cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) GROUP BY S.ID_SUCURSAL;", cmb_Area, "NOMBRE", "ID_SUCURSAL")

        ' The grid has to be loaded before Combo, since Combo toggles the aumento_porcentaje and
        ' aumento_cantidad grid columns.
        MostrarArticulos()

        Combo()
        ' Seeds both increase cells with 0 so that the "> 0" checks in TSGuardar_Click treat
        ' untouched rows as having no increase.
        For i = 0 To dgvArticulos.RowCount - 1
            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = 0
            dgvArticulos.Rows(i).Cells("aumento_cantidad").Value = 0
        Next
    End Sub
    ''' <summary>
    ''' Switching between percentage and quantity swaps the visible column and zeroes every row, so
    ''' values typed under one type are not saved under the other.
    ''' </summary>
    Private Sub cmb_TipoAumento_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmb_TipoAumento.SelectionChangeCommitted
        Combo()
        For i = 0 To dgvArticulos.RowCount - 1
            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = 0
            dgvArticulos.Rows(i).Cells("aumento_cantidad").Value = 0
        Next

    End Sub
    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads dgvArticulos for the supplier branch selected in whichever combo belongs to the
    ''' active mode; the combo's SelectedValue is converted implicitly to Integer.
    ''' </summary>
    Private Sub MostrarArticulos()
        Dim idTipoInventario As Integer
        Dim cadena As String = ""
        Dim dt As New DataTable
        Try
            ' gpb_Articulo is visible only in per-item mode (see rdb_Articulo_CheckedChanged), so
            ' general mode takes the branch from cmb_Area instead.
            If Not gpb_Articulo.Visible Then
                idTipoInventario = cmb_Area.SelectedValue
            Else
                idTipoInventario = ComboTipoArticulo.SelectedValue
            End If
            ' Keeps inventory rows of the logged-in branch IDSucursal with status 1 that are not
            ' produced in the branch or bought from a supplier branch, and whose area is supplied
            ' by the chosen branch; the results are ordered by article key.
            dt = cnx.DataTable(" select I.ID_ARTICULO,NOMBRE  from inventario I " & _
                                " inner join articulo a on (a.ID_ARTICULO = i.ID_ARTICULO) " & _
                                " inner join linea l on (l.ID_LINEA = a.ID_linea)  " & _
                                " inner join area are on (are.id_area = l.id_area)  " & _
                                " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)  " & _
                                " left join articulorangosucursal ars on (ars.id_articulo=i.id_articulo and ars.status=1 and ars.id_sucursal=i.id_sucursal) " & _
                                " left join unidad urs on (urs.ID_UNIDAD = ars.id_unidad) " & _
                                " left join articulorango ar on (ar.ID_ARTICULO = i.ID_ARTICULO)  " & _
                                " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)  " & _
                                " where i.ID_SUCURSAL= " & IDSucursal & _
                                "  and a.produccionsucursal=0 and i.status=1 " & _
                                " and are.id_sucursalproveedor=" & idTipoInventario & _
                                "  AND A.COMPRAPROVEEDORSUC = 0  order by a.clave; ")
            dgvArticulos.DataSource = dt
            Funciones.AlternarColoresGrid(dgvArticulos)
            cnx.Desconecta()
        Catch ex As MySqlException
            ' On a query failure the grid is emptied, so stale rows from an earlier branch cannot
            ' be saved under the new selection.
            Funciones.limpiarGrid(dgvArticulos)
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "MostrarArticulosPedido")
        End Try
    End Sub
    ''' <summary>
    ''' A SelectedValue of 1 means PORCENTAJE (see llenarCombo), which shows aumento_porcentaje and
    ''' hides aumento_cantidad; any other value, such as 2 for CANTIDAD, does the reverse.
    ''' </summary>
    Sub Combo()
        If cmb_TipoAumento.SelectedValue = 1 Then
            dgvArticulos.Columns("aumento_porcentaje").Visible = True
            If dgvArticulos.Columns("aumento_cantidad") Is Nothing Then

            Else
                dgvArticulos.Columns("aumento_cantidad").Visible = False
            End If
        Else
            dgvArticulos.Columns("aumento_cantidad").Visible = True
            If dgvArticulos.Columns("aumento_porcentaje") Is Nothing Then
                dgvArticulos.Columns("aumento_cantidad").Visible = True
            Else
                dgvArticulos.Columns("aumento_porcentaje").Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Applies the same column switch as Combo, but driven by cmb_Aumento.
    ''' </summary>
    Sub Combo2()
        If cmb_Aumento.SelectedValue = 1 Then
            dgvArticulos.Columns("aumento_porcentaje").Visible = True
            If dgvArticulos.Columns("aumento_cantidad") Is Nothing Then

            Else
                dgvArticulos.Columns("aumento_cantidad").Visible = False
            End If
        Else
            dgvArticulos.Columns("aumento_cantidad").Visible = True
            If dgvArticulos.Columns("aumento_porcentaje") Is Nothing Then
                dgvArticulos.Columns("aumento_cantidad").Visible = True
            Else
                dgvArticulos.Columns("aumento_porcentaje").Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reloading for another supplier branch replaces the rows, so both increase cells are zeroed
    ''' again.
    ''' </summary>
    Private Sub ComboTipoArticulo_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboTipoArticulo.SelectionChangeCommitted
        MostrarArticulos()
        For i = 0 To dgvArticulos.RowCount - 1
            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = 0
            dgvArticulos.Rows(i).Cells("aumento_cantidad").Value = 0
        Next
    End Sub
    ''' <summary>
    ''' Allows digits, backspace and a single "." in columns 2 and 3, and marks every other key as
    ''' handled so it is discarded.
    ''' </summary>
    Private Sub validar_Keypress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

        Dim columna As Integer = dgvArticulos.CurrentCell.ColumnIndex
        If columna = 2 Or columna = 3 Then


            Dim c As Char = e.KeyChar
            Dim txt As System.Windows.Forms.TextBox
            txt = CType(sender, System.Windows.Forms.TextBox)

            If Char.IsNumber(c) Or c = ChrW(Keys.Back) Or (c = "." And Not txt.Text.Contains(".")) Then
                e.Handled = False
            Else
                e.Handled = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters keys typed into the grid's text editor for columns 0 to 3: digits and control keys
    ''' pass, at most one "." is allowed, and every other key is swallowed. Any error is logged
    ''' rather than shown.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        ' Does the current cell belong to the column we are interested?
        Dim columna As Integer = dgvArticulos.CurrentCell.ColumnIndex
        Dim txt As TextBox = TryCast(sender, TextBox)

        Try
            If columna = 1 Or columna = 2 Or columna = 3 Or columna = 0 Then
                ' If the editor is not a TextBox, the key is swallowed outright.
                If txt Is Nothing Then
                    e.Handled = True
                    Exit Sub
                End If

                Dim allow As Boolean = False
                Dim deny As Boolean = False
                Dim decimalSeparator As String = Nothing
                Select Case e.KeyChar

                    ' We have a decimal separator
                    Case "."
                        decimalSeparator = "."

                        ' We should check if we are allowed
                        ' to add just before we check the keychar
                        If txt.TextLength = 0 Then
                            ' Typing "." into an empty cell becomes "0." by replaying both keys
                            ' through SendKeys. The replayed "." comes back into this handler with
                            ' TextLength 1, so it takes the Else branch.
                            System.Windows.Forms.SendKeys.Send("{0}")
                            System.Windows.Forms.SendKeys.Send("{" + decimalSeparator + "}")
                            e.Handled = True
                            Exit Sub
                        Else
                            ' Both flags are set so that the "." is let through here and then
                            ' checked below against any "." already in the text.
                            allow = True ' allow the decimal separator
                            deny = True ' make sure we handle it ourselves
                        End If

                        ' Only allow Digits and Control characters
                    Case Else
                        Dim isDigit As Boolean = Char.IsDigit(e.KeyChar)
                        Dim isControl As Boolean = Char.IsControl(e.KeyChar)
                        If isDigit OrElse isControl Then allow = True
                End Select


                ' Letters, symbols and every other non-digit are discarded here.
                If Not allow Then e.Handled = True

                ' If everything is selected, the typed character replaces it
                If allow And txt.SelectionLength = txt.TextLength And Not Char.IsControl(e.KeyChar) Then
                    ' When the whole text is selected, the typed key replaces it. For example,
                    ' with "12" selected, typing "3" clears the text and the key leaves "3".
                    txt.Text = String.Empty
                End If


                ' Only a "." reaches this point. If select-all just emptied the text, it is turned
                ' into "0." again; otherwise a second separator is refused. For example, "12."
                ' followed by "." stays "12.".
                If deny Then
                    ' Start by checking the first character
                    If txt.Text.Length <= 0 And decimalSeparator = "." Then

                        System.Windows.Forms.SendKeys.Send("{0}")
                        System.Windows.Forms.SendKeys.Send("{" + decimalSeparator + "}")
                        e.Handled = True
                    Else
                        ' Check the current decimal separator
                        ' to set what format we are tampering with
                        If txt.Text.IndexOf(decimalSeparator) >= 0 Then e.Handled = True
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try

    End Sub
    Private Sub dgvArticulos_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvArticulos.EditingControlShowing
        ' TryCast returns Nothing for editors that are not text boxes, which unhooks
        ' cellTextBox_KeyPress from the previous editor.
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        ' Add handlers if the cell is actived
        '  While editing.
        Dim c = e.CellStyle
        ' Styles only the cell being edited, in bold 10 point on beige, so the active input stands
        ' out from the alternating row colors.
        With c
            .Font = New Drawing.Font(c.Font.FontFamily, 10, FontStyle.Bold)
            .BackColor = Color.Beige
        End With
    End Sub
    ''' <summary>
    ''' General mode: the grid is cleared and both increase columns become read-only, so values can
    ''' reach the rows only through btn_cargar_Click.
    ''' </summary>
    Private Sub rdb_General_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdb_General.CheckedChanged
        Funciones.limpiarGrid(dgvArticulos)
        txtCantidad.Text = ""
        gpb_Articulo.Visible = False
        gpb_General.Visible = True
        dgvArticulos.Columns("aumento_porcentaje").ReadOnly = True
        dgvArticulos.Columns("aumento_cantidad").ReadOnly = True
        For i = 0 To dgvArticulos.RowCount - 1
            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = 0
        Next
    End Sub

    ''' <summary>
    ''' Per-item mode clears the grid and makes both increase columns editable, so each row can
    ''' carry its own value.
    ''' </summary>
    Private Sub rdb_Articulo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdb_Articulo.CheckedChanged
        Funciones.limpiarGrid(dgvArticulos)
        txtCantidad.Text = ""
        gpb_General.Visible = False
        gpb_Articulo.Visible = True
        dgvArticulos.Columns("aumento_porcentaje").ReadOnly = False
        dgvArticulos.Columns("aumento_cantidad").ReadOnly = False
    End Sub
    ''' <summary>
    ''' Builds a two-row list with id 1 PORCENTAJE and id 2 CANTIDAD. Combo, Combo2 and the saved
    ''' tipoaumento all depend on these ids.
    ''' </summary>
    Sub llenarCombo()
        Dim dt As New DataTable
        Dim row As DataRow = dt.NewRow


        dt.Columns.Add("id", Type.GetType("System.Int32"))
        dt.Columns.Add("Descripcion", Type.GetType("System.String"))
        dt.Columns.Add("id_1", Type.GetType("System.Int32"))
        dt.Columns.Add("Descripcion_1", Type.GetType("System.String"))
        row("id") = 1
        row("Descripcion") = "PORCENTAJE"
        dt.Rows.Add(row)
        row = dt.NewRow

        row("id") = 2
        row("Descripcion") = "CANTIDAD"
        dt.Rows.Add(row)

        cmb_TipoAumento.ValueMember = "id"
        cmb_TipoAumento.DisplayMember = "Descripcion"

        cmb_Aumento.ValueMember = "id"
        cmb_Aumento.DisplayMember = "Descripcion"

        ' Both combos are bound to the same DataTable instance, so under the form's binding
        ' context they share one current row.
        cmb_TipoAumento.DataSource = dt
        cmb_Aumento.DataSource = dt
    End Sub

    Private Sub cmb_Area_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmb_Area.SelectionChangeCommitted
        MostrarArticulos()
        For i = 0 To dgvArticulos.RowCount - 1
            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = 0
            dgvArticulos.Rows(i).Cells("aumento_cantidad").Value = 0
        Next
    End Sub

    ''' <summary>
    ''' Only swaps the visible column; the rows are not zeroed, unlike
    ''' cmb_TipoAumento_SelectionChangeCommitted.
    ''' </summary>
    Private Sub cmb_Aumento_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmb_Aumento.SelectionChangeCommitted
        Combo2()

    End Sub

    ''' <summary>
    ''' Copies the trimmed txtCantidad text into the visible increase column of every row. For
    ''' example, "5" with percentage visible sets each aumento_porcentaje cell to "5". The text is
    ''' not checked to be numeric here.
    ''' </summary>
    Private Sub btn_cargar_Click(sender As System.Object, e As System.EventArgs) Handles btn_cargar.Click
        If txtCantidad.Text = "" Then
            ShowMessage.ShowMsg("No se ha capturado la cantidad. Favor de Verificar")
            Exit Sub
        End If
        If dgvArticulos.RowCount < 1 Then
            ShowMessage.ShowMsg("No hay información Cargada. Favor de Verificar")
            Exit Sub
        Else
            For i = 0 To dgvArticulos.RowCount - 1

                ' The visible column decides the target, which matches the column TSGuardar_Click
                ' later reads.
                If dgvArticulos.Columns("aumento_porcentaje").Visible = True Then
                    dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value = txtCantidad.Text.Trim
                Else
                    dgvArticulos.Rows(i).Cells("aumento_cantidad").Value = txtCantidad.Text.Trim
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Saves the header and then its details. Validar runs first, the user must confirm, and the
    ''' header insert must finish before the details because they need its id.
    ''' </summary>
    Private Sub TSGuardar_Click(sender As System.Object, e As System.EventArgs) Handles TSGuardar.Click
        Dim Valido As Boolean

        ' The date is passed as yyyy-MM-dd text so it matches fecha_festivo. Validar returns False
        ' both when an active header exists for that date and when its query fails, and either
        ' case stops the save.
        Valido = Validar(dtpFecha.Value.Date.ToString("yyyy-MM-dd"))
        If Valido = False Then
            Exit Sub
        End If


        If MessageBox.Show("Una vez realizado el movimiento no se podrán realizar modificaciones y este afectara los Pedidos Automáticos.¿Desea Continuar?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Try
                cnx.Conecta()
                Try
                    ' The header stores the supplier branch from the combo of the active mode, the
                    ' same choice MostrarArticulos makes, together with the current branch, the
                    ' user, the date and status 1.
                    Using ComandoEncabezado As New MySqlCommand("INSERT INTO aumentopedido (id_sucursal,id_usuario,fecha_festivo,id_area,fechaalta,status) " & _
                                 "VALUES (" & IDSucursal & "," & _
                                 IDUsuario & ",'" & _
                                 Funciones.ConvertirFechaaMysql(dtpFecha.Value.Date) & "'," & _
                                 If(gpb_Articulo.Visible, ComboTipoArticulo.SelectedValue, cmb_Area.SelectedValue) & "," & _
                                 "now(),1);", cnx.conexion)
                        ComandoEncabezado.ExecuteNonQuery()
                        ' LastInsertedId is read right after the insert on the same command,
                        ' before the connection is closed in Finally, and it overwrites the value
                        ' shown on load.
                        LastID = CInt(ComandoEncabezado.LastInsertedId)
                    End Using
                Finally
                    cnx.Desconecta()
                End Try

                ' Only the visible column is saved, and the type sent is cmb_TipoAumento's value.
                ' With Option Strict off, "Value > 0" compares cell text such as "5" numerically,
                ' so rows left at 0 are skipped.
                If dgvArticulos.Columns("aumento_porcentaje").Visible = True Then
                    For i = 0 To dgvArticulos.RowCount - 1
                        If dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value > 0 Then
                            InsertarDetalle(dgvArticulos.Rows(i).Cells("id_articulo").Value, _
                                            cmb_TipoAumento.SelectedValue, _
                                            dgvArticulos.Rows(i).Cells("aumento_porcentaje").Value)
                        End If
                    Next
                Else
                    For i = 0 To dgvArticulos.RowCount - 1
                        If dgvArticulos.Rows(i).Cells("aumento_cantidad").Value > 0 Then
                            InsertarDetalle(dgvArticulos.Rows(i).Cells("id_articulo").Value, _
                                            cmb_TipoAumento.SelectedValue, _
                                            dgvArticulos.Rows(i).Cells("aumento_cantidad").Value)
                        End If
                    Next
                End If

                ' The header and each detail run as separate commands on separate connects, so if
                ' a detail fails, the rows already written stay and the catch shows the message.
                ShowMessage.ShowMsg("Información Guardada Correctamente", ShowMsgImage.Info)
                ' LastID holds the id of the header inserted by this save.
                Limpiar()

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Inserts one detail row tied to the header through LastID, which TSGuardar_Click must have
    ''' set first. The values are sent as parameters in the types the grid and combo supply.
    ''' </summary>
    Private Sub InsertarDetalle(ByVal idArticulo As Object, ByVal tipoAumento As Object, ByVal aumento As Object)
        ' Every detail opens and closes its own connection, so a save with n rows does n
        ' connect/disconnect cycles.
        cnx.Conecta()
        Dim Comando As New MySqlCommand("INSERT INTO aumentopedido_detalle (id_festivo,id_articulo,tipoaumento,aumento) " & _
                                        "VALUES (@id_festivo,@id_articulo,@tipoaumento,@aumento);", cnx.conexion)
        Try
            ' id_festivo is the LastID returned by the header insert of the current save.
            Comando.Parameters.AddWithValue("@id_festivo", LastID)
            Comando.Parameters.AddWithValue("@id_articulo", idArticulo)
            Comando.Parameters.AddWithValue("@tipoaumento", tipoAumento)
            Comando.Parameters.AddWithValue("@aumento", aumento)
            Comando.ExecuteNonQuery()
        Finally
            Comando.Dispose()
            cnx.Desconecta()
        End Try
    End Sub
    ''' <summary>
    ''' Only the grid is cleared; txtCantidad, the combos and the date keep their values for the
    ''' next entry.
    ''' </summary>
    Sub Limpiar()
        Funciones.limpiarGrid(dgvArticulos)
    End Sub
    ''' <summary>
    ''' Returns True only when no header with status 1 already uses the given date; the return type
    ''' is Object, holding a Boolean.
    ''' </summary>
    Public Function Validar(ByVal Fecha As String)
        Dim x As Boolean = False
        Try
            cnx.Conecta()
            Dim Consulta As New MySqlCommand("SELECT fecha_festivo FROM aumentopedido WHERE status = 1 AND fecha_festivo = @fecha", cnx.conexion)
            Consulta.Parameters.AddWithValue("@fecha", Fecha)
            Dim Leer As MySqlDataReader
            ' The reader is closed in both branches before Desconecta below runs.
            Leer = Consulta.ExecuteReader
            If Leer.HasRows = True Then
                ShowMessage.ShowMsg("Ya existe un folio con esta fecha. Favor de Verificar")
                x = False
                Leer.Close()

            Else
                x = True
                Leer.Close()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Validar()")
        End Try
        ' Runs after the Try whether or not the query failed, so the connection is released in
        ' both cases.
        cnx.Desconecta()
        Return x
    End Function


End Class
