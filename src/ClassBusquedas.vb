''' <summary>
''' Shared helpers for data-bound search screens. They build a row filter from a chosen column and
''' the user's input, apply it through a fresh BindingSource bound to a grid or list, style grid
''' columns by data type, switch which input control is visible, locate a row by key, and open modal
''' lookup forms placed under a given control. CargarCriteriosDeBusqueda fills the criterion combo
''' with every non-binary column in table order, and ColumnaCriterio maps the combo's index back by
''' the same rule, so Buscar depends on the combo having been filled that way. The search functions
''' report problems as a returned message instead of throwing.
''' </summary>
Public Class ClassBusquedas
    Private cnx As ClassConexion

    ''' <summary>
    ''' Each grid column's HeaderText must still equal a DataTable column name, since it is used to
    ''' look the column up. The loop then replaces it with the Caption, so a later call finds the
    ''' column again only where caption and name match. Decimal columns get right alignment and
    ''' width 100, Int32 and Int16 get right alignment and width 70, and String gets width 150;
    ''' other types keep their width.
    ''' </summary>
    Friend Shared Sub Encabezados(dgv As System.Windows.Forms.DataGridView, dt As System.Data.DataTable)
        For iCol As Integer = 0 To dgv.ColumnCount - 1 Step 1
            Dim sTipo As String = dt.Columns(dgv.Columns(iCol).HeaderText).DataType.ToString()

            If (sTipo.Equals("System.Decimal")) Then
                dgv.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgv.Columns(iCol).Width = 100
            ElseIf (sTipo.Equals("System.Int32") Or sTipo.Equals("System.Int16")) Then
                dgv.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgv.Columns(iCol).Width = 70
            ElseIf (sTipo.Equals("System.String")) Then
                dgv.Columns(iCol).Width = 150
            End If

            dgv.Columns(iCol).HeaderText = dt.Columns(dgv.Columns(iCol).HeaderText).Caption

        Next
    End Sub

    ''' <summary>
    ''' Builds a filter expression for the column picked in cb and binds dt to the grid bs through a
    ''' new BindingSource. Returns an empty string on success, a prompt when nothing is picked, or
    ''' the exception message if the filter can't be built or parsed.
    ''' </summary>
    Public Shared Function Buscar(cb As System.Windows.Forms.ComboBox, cbBoleanos As System.Windows.Forms.ComboBox,
                                  dt As System.Data.DataTable, sBuscar As String, FechasdateTimePicker As DateTimePicker,
                                  bs As DataGridView,
                                  Optional Condicion As String = "") As String
        Dim fecha As Date
        Try
            If cb.SelectedIndex = -1 Then
                Return "Seleccione un criterio de búsqueda"
            End If

            Dim bs1 As New BindingSource
            bs1.DataSource = dt

            ' The combo's selected index counts only the non-binary columns, in the table's
            ' column order, as CargarCriteriosDeBusqueda lists them.
            Dim colCriterio As System.Data.DataColumn = ColumnaCriterio(dt, cb.SelectedIndex)
            ' A combo index past the last non-binary column gives Nothing here, and the resulting
            ' exception is returned as the message.
            Dim sColumna As String = colCriterio.ColumnName

            Dim sTipo As String = colCriterio.DataType.ToString

            Select Case sTipo
                Case "System.String"
                    ' Substring match: for column Nombre and input 50% the filter is Nombre like
                    ' '%50[%]%'.
                    sColumna = sColumna & " like '%" & EscaparPatron(sBuscar.Trim) & "%'"
                Case "System.Boolean"
                    sColumna = sColumna & " = '"
                    ' Index 0 of cbBoleanos means True; any other index, including no selection,
                    ' means False.
                    sColumna = sColumna & IIf(cbBoleanos.SelectedIndex = 0, Boolean.TrueString, Boolean.FalseString)
                    sColumna = sColumna & "'"
                Case "System.Integer", "System.Int32", "System.Decimal"
                    ' Non-numeric input leaves the filter empty, which shows every row. Numeric
                    ' input matches on the value's text, so for column Precio and input 12 the
                    ' filter is Convert(Precio, 'System.String') like '%12%', which also matches
                    ' 112 or 12.5.
                    If IsNumeric(sBuscar) Then
                        sColumna = "Convert(" & sColumna & ", 'System.String') like '%" & EscaparPatron(sBuscar.Trim) & "%'"
                    Else
                        sColumna = ""
                    End If

                Case "System.DateTime"
                    ' Rows whose date is on or before the picker's date pass; if the short date
                    ' string can't be parsed back, the filter is left empty and every row shows.
                    If DateTime.TryParse(FechasdateTimePicker.Value.ToShortDateString(), fecha) Then
                        sColumna = sColumna & " <= '"
                        sColumna = sColumna & FechasdateTimePicker.Value.ToShortDateString()
                        sColumna = sColumna & "'"
                    Else
                        sColumna = ""

                    End If

                Case Else
                    ' Any other type is matched as text, like the numeric case but without the
                    ' IsNumeric check.
                    sColumna = "Convert(" & sColumna & ", 'System.String') like '%" & EscaparPatron(sBuscar.Trim) & "%'"

            End Select

            ' The filter is set before the grid is bound to the new BindingSource, so each search
            ' rebinds the grid only when the filter is valid.
            bs1.Filter = sColumna
            bs.DataSource = bs1

        Catch ex As Exception
            'devuelve el error de conversion
            Return ex.Message
        End Try

        ' Only a missing criterion or a failed filter gives a non-empty message.
        Return ""
    End Function


    ''' <summary>
    ''' Same filter-and-bind as Buscar, but the column name comes from the caller and is always
    ''' matched as a substring. Only single quotes are doubled, so *, % and brackets in sBuscar keep
    ''' their wildcard meaning. Condicion is appended after the like clause, so it has to continue
    ''' the expression, for example with AND.
    ''' </summary>
    Public Shared Function BuscarDataGrid(nombrecolumna As String,
                                  dt As System.Data.DataTable, sBuscar As String,
                                  bs As DataGridView, Optional Ls As ListBox = Nothing,
                                  Optional Condicion As String = "") As String
        Try

            Dim bs1 As New BindingSource
            bs1.DataSource = dt

            Dim sColumna As String = nombrecolumna

            If Condicion <> "" Then
                ' For Nombre, input " O'Brien " and Condicion "AND Activo = true", the filter is
                ' Nombre like '%O''Brien%' AND Activo = true.
                sColumna = sColumna & " like '%" & sBuscar.Trim.Replace("'", "''") & "%' " & Condicion
            Else
                sColumna = sColumna & " like '%" & sBuscar.Trim.Replace("'", "''") & "%' "
            End If

            bs1.Filter = sColumna

            ' When a ListBox is given, the result goes to it and the grid is left unchanged.
            If Ls Is Nothing Then
                bs.DataSource = bs1
            Else
                Ls.DataSource = bs1
            End If

        Catch ex As Exception
            'devuelve el error de conversion
            Return ex.Message
        End Try

        Return ""
    End Function


    ''' <summary>
    ''' Shows exactly one of the three inputs for the picked column: the yes/no combo for Boolean,
    ''' the date picker for DateTime, and the text box for anything else. The combo index is used
    ''' directly as the column index, so a selection is required; -1 is not a valid index.
    ''' </summary>
    Public Shared Sub Cambio(cb As System.Windows.Forms.ComboBox, cbBoleanos As System.Windows.Forms.ComboBox,
                             dt As System.Data.DataTable, tb As System.Windows.Forms.TextBox, FechasdateTimePicker As DateTimePicker)

        Dim tipo As System.Type = dt.Columns(cb.SelectedIndex).DataType
        Dim bTemp As Boolean

        ' bTemp is only there for its type, System.Boolean, just as DateTime.Now supplies
        ' System.DateTime.
        If tipo.Equals(bTemp.GetType) Then
            cbBoleanos.Visible = True
            tb.Visible = False
            FechasdateTimePicker.Visible = False
        ElseIf tipo.Equals(System.DateTime.Now.GetType) Then
            FechasdateTimePicker.Visible = True
            cbBoleanos.Visible = False
            tb.Visible = False
        Else
            tb.Visible = True
            FechasdateTimePicker.Visible = False
            cbBoleanos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Places the lookup form at the control's position plus its parent's and the form's, 50 pixels
    ''' lower, so only one container level between control and form is counted. For Left 10, parent
    ''' X 20 and form X 100, x is 130; for Top 30, parent Y 40 and form Y 200, y is 320. ShowDialog
    ''' is modal with forma as owner, so this returns only after the lookup form closes.
    ''' </summary>
    Public Shared Sub Muestra(dt As DataTable, tb As TextBox, ltemp As TextBox,
                              iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaCiudad
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same placement and modal display as Muestra, anchored on a Label instead of a TextBox.
    ''' </summary>
    Public Shared Sub MuestraProveedor(dt As DataTable, tb As Label, ltemp As TextBox,
                              iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaProveedores
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as Muestra, opening FormConsultaArticulosInventario.
    ''' </summary>
    Public Shared Sub MuestraInventario(dt As DataTable, tb As TextBox, ltemp As TextBox,
                              iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaArticulosInventario
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, opening FormConsultaVentas.
    ''' </summary>
    Public Shared Sub MuestraVentaInterna(dt As DataTable, tb As Label, ltemp As TextBox,
                              iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaVentas
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, opening FormConsultaCompras.
    ''' </summary>
    Public Shared Sub MuestraCompra(dt As DataTable, tb As Label, ltemp As TextBox,
                              iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaCompras
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same placement as Muestra, but both the anchor and ltemp are Labels.
    ''' </summary>
    Public Shared Sub MuestraRegistros(dt As DataTable, tb As Label, ltemp As Label,
                             iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaGral
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, also forwarding indiceCombo, which defaults to 0, to Configura.
    ''' </summary>
    Public Shared Sub MuestraMovimientoInventario(dt As DataTable, tb As Label, ltemp As TextBox,
                             iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer,
                             Optional indiceCombo As Integer = 0)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaMovimientoInventario
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto, indiceCombo)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, opening FormConsultaArticulos.
    ''' </summary>
    Public Shared Sub MuestraArticulo(dt As DataTable, tb As Label, ltemp As TextBox,
                             iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaArticulos
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Anchors the placement on controles(0), so the array needs at least one element; the whole
    ''' array and the column indices go to the lookup form.
    ''' </summary>
    Public Shared Sub Busqueda(dt As DataTable, controles As Control(), columnaBuscar As Integer(), forma As Form, iSel As Integer, Optional ocultaCampos As Boolean = False)

        Dim x As Integer = controles(0).Left + controles(0).Parent.Location.X
        Dim l As New Point(x + forma.Location.X, controles(0).Location.Y + controles(0).Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaGeneral
        fc.Configura(dt, controles, l, columnaBuscar, ocultaCampos)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same as Busqueda, opening FormConsultaPedidosEspeciales.
    ''' </summary>
    Public Shared Sub ConsultaPedidosEspeciales(dt As DataTable, controles As Control(), columnaBuscar As Integer(), forma As Form, iSel As Integer, Optional ocultaCampos As Boolean = False)

        Dim x As Integer = controles(0).Left + controles(0).Parent.Location.X
        Dim l As New Point(x + forma.Location.X, controles(0).Location.Y + controles(0).Parent.Location.Y + forma.Location.Y + 50)
        Dim fc As New FormConsultaPedidosEspeciales
        fc.Configura(dt, controles, l, columnaBuscar, ocultaCampos)
        fc.ShowDialog(forma)

    End Sub

    ''' <summary>
    ''' Same placement as Muestra, also passing the label tmpText and the column index iExtra to
    ''' Configura.
    ''' </summary>
    Public Shared Sub MuestraUsuario(dt As DataTable, tb As TextBox, ltemp As TextBox, tmpText As Label, iCol As Integer, iTexto As Integer, iExtra As Integer, forma As Form, iSel As Integer, Optional ocultaCampos As Boolean = False)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)

        Dim fc As New FormConsultaUsuarios
        fc.Configura(dt, tb, ltemp, tmpText, l, iCol, iTexto, iExtra, ocultaCampos)
        fc.ShowDialog(forma)
    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, opening FormConsultaColonias.
    ''' </summary>
    Public Shared Sub MuestraColonia(dt As DataTable, tb As Label, ltemp As TextBox, iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)

        Dim fc As New FormConsultaColonias
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)
    End Sub

    ''' <summary>
    ''' Same as MuestraProveedor, opening FormConsultaCliente.
    ''' </summary>
    Public Shared Sub MuestraCliente(dt As DataTable, tb As Label, ltemp As TextBox, iCol As Integer, iTexto As Integer, forma As Form, iSel As Integer)
        Dim x As Integer = tb.Left + tb.Parent.Location.X
        Dim l As New Point(x + forma.Location.X, tb.Location.Y + tb.Parent.Location.Y + forma.Location.Y + 50)

        Dim fc As New FormConsultaCliente
        fc.Configura(dt, tb, ltemp, l, iCol, iTexto)
        fc.ShowDialog(forma)
    End Sub

    ''' <summary>
    ''' Appends, without clearing first, the Caption of each column that is not a byte array, in
    ''' table order; ColumnaCriterio counts on this same order.
    ''' </summary>
    Public Shared Sub CargarCriteriosDeBusqueda(dt As System.Data.DataTable, cb As System.Windows.Forms.ComboBox)

        With dt.Columns
            ' sNoVa is used only for its type, Byte().
            Dim sNoVa() As Byte = {1, 0}

            For i As Integer = 0 To dt.Columns.Count - 1
                Dim col As System.Data.DataColumn = dt.Columns.Item(i)

                Dim tipoTemp As System.Type = col.DataType

                If (tipoTemp.Equals(sNoVa.GetType) = False) Then
                    cb.Items.Add(col.Caption)
                End If

            Next
        End With
    End Sub

    ''' <summary>
    ''' Looks up tb.Text in the property named by sBuscar through BindingSource.Find. On no match it
    ''' sets sError on tb and returns Nothing, leaving Position unchanged. On a match it moves
    ''' Position there, which also moves any controls bound to bs, clears every error on ep and not
    ''' only tb's, and returns the row behind the current DataRowView.
    ''' </summary>
    Public Shared Function Encuentra(tb As System.Windows.Forms.TextBox, bs As System.Windows.Forms.BindingSource, sError As String, ep As System.Windows.Forms.ErrorProvider, sBuscar As String) As System.Data.DataRow
        Dim indice As Integer

        indice = bs.Find(sBuscar, tb.Text)

        If indice = -1 Then
            ep.SetError(tb, sError)
            Return Nothing
        End If

        bs.Position = indice

        Dim drTemp As System.Data.DataRow = DirectCast(bs.Current, System.Data.DataRowView).Row

        ep.Clear()
        Return drTemp
    End Function

    ''' <summary>
    ''' Returns the iIndice-th column, counting only columns that are not byte arrays, or Nothing
    ''' when there are fewer. With columns Id (Int32), Foto (Byte()) and Nombre (String), index 1
    ''' skips Foto and returns Nombre.
    ''' </summary>
    Private Shared Function ColumnaCriterio(dt As System.Data.DataTable, iIndice As Integer) As System.Data.DataColumn
        Dim iCuenta As Integer = -1
        For Each col As System.Data.DataColumn In dt.Columns
            If Not col.DataType.Equals(GetType(Byte())) Then
                iCuenta += 1
                If iCuenta = iIndice Then Return col
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Makes text literal inside a LIKE pattern: *, %, [ and ] are each wrapped in brackets, and a
    ''' single quote is doubled so the string literal isn't closed. For a'b* the result is a''b[*].
    ''' </summary>
    Private Shared Function EscaparPatron(sTexto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In sTexto
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

End Class
