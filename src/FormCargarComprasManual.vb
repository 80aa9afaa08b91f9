' Captures manual internal purchases for the current branch (IDSucursal), and reloads, edits or
' cancels them. Articles are found through a search list tied to txtArticulo. ModificarText turns
' quantity, rango and price into line totals, and AgregarArticulo adds the line to DataGridCompra.
' CalcularTotal sums the grid into txtPagoTotal. The grid is state shared by every path.
' AltaCompraInterna saves a new purchase from it. mostrarCompra fills it from the database so that
' TSActualizar or TSCancelar can write changes back. limpiar returns the form to new-purchase
' mode, with Guardar visible and the update and cancel buttons hidden.
Imports MySql.Data.MySqlClient

Public Class FormCargarComprasManual

    ''' <summary>
    ''' Connection helper used for every query, reader, insert/update, log entry and audit entry in
    ''' the form. Readers opened through consulta are followed by Desconecta.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' Holds the purchase fields that AltaCompraInterna and TSActualizar set before each Alta call.
    ''' The same instance is reused row after row, so each call sees the values of the row being
    ''' processed.
    ''' </summary>
    Dim compra As New ClassCompra
    ''' <summary>
    ''' Search list bound to txtArticulo and DataGridBusquedaCodigo on Load. txtArticulo_TextChanged
    ''' refills and shows it, so the form must finish loading before any article text is typed.
    ''' </summary>
    Private WithEvents mClassArticulo As BusquedaGrid
    Dim perfil As New ClassPerfiles



    ''' <summary>
    ''' Builds the search helper before the form is used. The property values are passed as they
    ''' stand to BusquedaGrid, whose meaning of them is defined in that class.
    ''' </summary>
    Private Sub FormCargarComprasManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtArticulo, Me.DataGridBusquedaCodigo)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 26
        End With
    End Sub

    ''' <summary>
    ''' Capture starts at the folio, because saving and updating both refuse to run without one.
    ''' </summary>
    Private Sub FormCargarComprasManual_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.txtFolio.Focus()
    End Sub

    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        AltaCompraInterna()
    End Sub

    ''' <summary>
    ''' Once the folio has text, the keypress is first passed to funciones.TAB and then to
    ''' funciones.SoloNumeros, in that order.
    ''' </summary>
    Private Sub txtFolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolio.KeyPress
        If txtFolio.Text.Length > 0 Then
            funciones.TAB(e)
        End If
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Saves the grid as a new purchase. It requires at least one row and a folio, then asks for
    ''' confirmation. AltaCompraInternaManual creates the header from the folio and the grand total.
    ''' Each row then gets an inventory row if it lacks one, a price record, a purchase line and a
    ''' stock increase. If the header id comes back as 0 or less, no line is written and no success
    ''' message appears, yet the form is still cleared.
    ''' </summary>
    Private Sub AltaCompraInterna()
        Try

            If DataGridCompra.Rows.Count > 0 Then
                ' Length is turned into text by Trim and compared with 0, so this fires only when
                ' the folio box is empty. Spaces alone count as a folio.
                If Trim(Me.txtFolio.Text.Length) = 0 Then
                    ShowMessage.ShowMsg("FAVOR DE CAPTURAR EL FOLIO DE LA COMPRA", ShowMsgImage.Alert)
                    Me.txtFolio.Focus()
                    Exit Sub
                End If

                ' Answering No leaves the grid and folio untouched, so the user can correct them
                ' and press Guardar again.
                If ShowMessage.ShowMsg("VERIFIQUE QUE LOS DATOS DE LA COMPRA SEAN CORRECTOS", _
                    "¿CONTINUAR CON EL REGISTRO DE LA COMPRA?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    With compra
                        .sDETALLE = Trim(Me.txtFolio.Text)
                        ' The header amount is taken from txtPagoTotal, which CalcularTotal keeps
                        ' equal to the sum of visible TOTALPRECIO cells.
                        .dIMPORTE = Trim(txtPagoTotal.Text)
                        ' The returned header id becomes iID_COMPRAINTERNA for every line saved in
                        ' the loop below.
                        Dim idCompraInternaDetalle As Integer = compra.AltaCompraInternaManual()
                        Dim idprecioarticulo As Integer
                        If idCompraInternaDetalle > 0 Then
                            For Each row As DataGridViewRow In DataGridCompra.Rows

                                .iID_ARTICULO = row.Cells("ID_ARTICULO").Value
                                ' AumentaInventario only UPDATEs. Without a matching inventario
                                ' row for the branch and article, the stock increase would affect
                                ' no row, so a zero-stock row is inserted first.
                                If cnx.devolverRegistro(Me.Name, "select * from inventario where ID_SUCURSAL = " & IDSucursal & "   AND ID_ARTICULO = " & .iID_ARTICULO & "  ") = False Then
                                    cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET  ID_SUCURSAL = " & IDSucursal & ",  ID_ARTICULO = " & .iID_ARTICULO & ",  EXISTENCIA = 0,  ID_TIPOSALIDA =1,  REORDEN = 1,  MINIMO = 1,  MAXIMO = 1,  STATUS = 1,  FECHAALTA = NOW(),  RECORDAR = 1;")
                                End If

                                .iID_COMPRAINTERNA = idCompraInternaDetalle
                                .dCANTIDADENTRADA = row.Cells("CANTIDAD").Value
                                .dCANTIDADTOTAL = row.Cells("TOTAL").Value
                                .iID_COMPRAINTERNASUCURSAL = IDSucursal
                                .dPRECIOUNITARIO = row.Cells("PRECIO").Value
                                ' The price record must exist before the line. Its id is handed to
                                ' AltaCompraManual, which links the line to that price.
                                idprecioarticulo = compra.AltaPrecioArticulo(2)

                                compra.AltaCompraManual(idprecioarticulo)
                                ' Stock rises by TOTAL (quantity × rango), not by CANTIDAD. For
                                ' example, 3 boxes with rango 12 add 36 units.
                                AumentaInventario(row.Cells("ID_ARTICULO").Value, row.Cells("TOTAL").Value)

                            Next
                            ShowMessage.ShowMsg("COMPRA GUARDADA CORRECTAMENTE", ShowMsgImage.Info)
                        End If
                    End With


                    ' Reached whenever the user confirmed, whether or not the header was created.
                    limpiar()
                End If
            Else
                ShowMessage.ShowMsg("FAVOR DE AGREGAR AL MENOS 1 ARTÍCULO A LA COMPRA", ShowMsgImage.Alert)
                Exit Sub
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "AltaCompraInterna()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR GUARDAR LA COMPRA", ShowMsgImage.Critical)
            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AltaCompra")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR GUARDAR LA COMPRA", ShowMsgImage.Critical)
            limpiar()
        End Try
    End Sub

    ''' <summary>
    ''' MuestraArticulo fills lblIDArticulo and txtArticulo from the article table. The unit, rango
    ''' and default price are loaded only if an article was actually chosen.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        Try
            ClassBusquedas.MuestraArticulo(DataTableArticulos(), Me.lblIDArticulo, Me.txtArticulo, 0, 1, Me, 5)
            If Me.lblIDArticulo.Text.Length > 0 Then
                MostrarUnidad(lblIDArticulo.Text)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "btnBusquedaArticulo_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBusquedaArticulo_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the unit label, rango and cost of one article into the capture boxes. When the article
    ''' has no articulorango row, rango becomes 1 and the label is just " " plus the base unit. With
    ''' range unit CAJA, rango 12 and base unit PZA, the label is "CAJA 12  PZA". Only the first row
    ''' read is used, in ID_LINEA order. An article missing from the query clears the boxes and
    ''' disables quantity and price entry.
    ''' </summary>
    Sub MostrarUnidad(ByVal ID_Articulo As Integer)
        Try



            Dim dr As MySqlDataReader = cnx.consulta("  select  CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' ')), ' ' , U.unidad) AS UNIDAD, if(rango is null, 1, rango) as RANGO, A.COSTO  from  articulo a    inner join linea l on (l.ID_LINEA = a.ID_linea)   inner join area are on (are.id_area = l.id_area)  inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)   left join articulorango ar on (ar.ID_ARTICULO = a.ID_ARTICULO)  left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)   where A.ID_ARTICULO = " & ID_Articulo & " /*and  IF(ar.status is null,1,ar.status)=1*/  order by a.ID_LINEA ; ")
                If dr.HasRows Then
                dr.Read()
                    ' The price box starts at the article's COSTO. The user may overwrite it
                    ' before adding the line.
                    Me.txtUnidad.Text = dr.GetValue(0)
                    Me.txtRango.Text = dr.GetValue(1)
                    Me.txtPrecio.Text = dr.GetValue(2)
                    ActivarBotones(True)
                    ' Recomputes the line totals right away, so a quantity already typed is
                    ' multiplied by the new rango and price.
                    ModificarText()
                Else
                    Me.txtRango.Text = ""
                    Me.txtUnidad.Text = ""
                    Me.txtPrecio.Text = ""
                    ActivarBotones(False)
                    ModificarText()
                End If
                dr.Close()
                cnx.Desconecta()

            Catch ex As MySqlException
                cnx.Log(ex.Message, Name, "MostrarUnidad")
            Catch ex As Exception
                cnx.Log(ex.Message, Name, "MostrarUnidad")
            End Try
    End Sub

    ''' <summary>
    ''' Returns the articles with an active inventario row in the current branch, with columns NUM,
    ''' NOMBRE and UNIDAD. With Filtrar set, only names containing the escaped txtArticulo text are
    ''' returned. A MySqlException is logged and yields the table as it stands. Other exceptions
    ''' reach the caller, and every shown caller catches them.
    ''' </summary>
    Private Function DataTableArticulos(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim dt As New DataTable

        Try
            Dim filtro As String
            If Filtrar = True Then
                filtro = " and NOMBRE LIKE '%" & MySqlHelper.EscapeString(Me.txtArticulo.Text) & "%'"
            Else
                filtro = ""
            End If

            dt = cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, NOMBRE,  U.UNIDAD  FROM  articulo a  inner join  inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)    left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD)  where i.STATUS = 1 and  i.ID_SUCURSAL=" & IDSucursal & " " & filtro & " ;")

        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "DataTableArticulos")
            Return dt
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Each keystroke in txtArticulo re-queries the filtered list and shows it. Clearing the box
    ''' resets the article section instead of showing an empty list.
    ''' </summary>
    Private Sub txtArticulo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtArticulo.TextChanged
        Try
            With mClassArticulo
                If Me.txtArticulo.Text.Length > 0 Then
                    .LlenarGrid(DataTableArticulos(True))
                    ' Column 0 is the NUM id, hidden so the list shows the name. Column 1 is
                    ' widened for long names.
                    .m_DataGridView.Columns(0).Visible = False
                    .m_DataGridView.Columns(1).MinimumWidth = 300
                    .showList()
                Else
                    LimpiarArticulo()
                End If
            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "txtArticulo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtArticulo_TextChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Quantity and price stay locked until MostrarUnidad finds an article. The default False is
    ''' used by LimpiarArticulo to lock them again.
    ''' </summary>
    Private Sub ActivarBotones(Optional ByVal Activar As Boolean = False)
        txtPrecio.Enabled = Activar
        txtCantidad.Enabled = Activar
    End Sub

    ''' <summary>
    ''' Article names may contain letters, so unlike the other boxes no numeric filter is applied.
    ''' </summary>
    Private Sub txtArticulo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtArticulo.KeyPress
        If txtArticulo.Text.Length > 0 Then
            funciones.TAB(e)
        End If

    End Sub

    ''' <summary>
    ''' Quantity accepts decimals. funciones.SoloUnPunto receives the current text so it can judge a
    ''' further point against what is already typed.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If txtCantidad.Text.Length > 0 Then
            funciones.TAB(e)
        End If
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtCantidad.Text, e, True)
    End Sub

    ''' <summary>
    ''' Computes txtTotal = quantity × rango and txtTotalPrecio = quantity × rango × price. An empty
    ''' box counts as 0. Text that cannot be converted is reset to "0". Each input is rounded to
    ''' four decimals by Format and converted back to Decimal. For example, quantity 3, rango 12 and
    ''' price 2.5 give 36.0000 and 90.0000.
    ''' </summary>
    Private Sub ModificarText()
        Dim TotalCant As Decimal
        Dim TotalRango As Decimal
        Dim TotalPrecio As Decimal

        If Trim(txtCantidad.Text) = "" Then
            TotalCant = 0
        Else
            Try
                ' Format rounds, so 1.23456 becomes 1.2346 before it is multiplied.
                TotalCant = Format(CDec(Trim(txtCantidad.Text)), "##,####0.0000")
            Catch ex As Exception
                TotalCant = 0
                txtCantidad.Text = "0"
            End Try
        End If

        If Trim(txtRango.Text) = "" Then
            TotalRango = 0
        Else
            Try
                TotalRango = Format(CDec(Trim(txtRango.Text)), "##,####0.0000")
            Catch ex As Exception
                TotalRango = 0
                txtRango.Text = "0"
            End Try
        End If
        If Trim(txtPrecio.Text) = "" Then
            TotalPrecio = 0
        Else
            Try
                TotalPrecio = Format(CDec(Trim(txtPrecio.Text)), "##,####0.0000")
            Catch ex As Exception
                TotalPrecio = 0
                txtPrecio.Text = "0"
            End Try
        End If

        ' The same four-decimal format is written back. AgregarArticulo later reads these boxes as
        ' the line's TOTAL and TOTALPRECIO.
        txtTotal.Text = Format(TotalCant * TotalRango, "##,####0.0000")
        txtTotalPrecio.Text = Format(TotalCant * TotalRango * TotalPrecio, "##,####0.0000")
    End Sub

    Private Sub txtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio.KeyPress
        If txtPrecio.Text.Length > 0 Then
            funciones.TAB(e)
        End If
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtPrecio.Text, e, True)
    End Sub

    Private Sub txtCantidad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCantidad.KeyDown

    End Sub

    ''' <summary>
    ''' Leaving the quantity or price box refreshes the totals. Moving focus to btnAgregar therefore
    ''' updates them before AgregarArticulo reads them.
    ''' </summary>
    Private Sub txtCantidad_Leave(sender As System.Object, e As System.EventArgs) Handles txtCantidad.Leave
        ModificarText()
    End Sub

    Private Sub txtPrecio_Leave(sender As System.Object, e As System.EventArgs) Handles txtPrecio.Leave
        ModificarText()
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        AgregarArticulo()
    End Sub

    ''' <summary>
    ''' Builds one grid row from the capture boxes. Quantity and price must be greater than 0, and
    ''' text that cannot be converted counts as 0 and is rejected. An article already in the grid
    ''' under ID_ARTICULO is refused, so each article appears once per purchase. Totals are taken
    ''' from txtTotal and txtTotalPrecio as ModificarText left them, not recomputed here.
    ''' </summary>
    Private Sub AgregarArticulo()
        Dim cantidad As Decimal = 0
        Dim precio As Decimal = 0
        Dim total As Decimal = 0
        Dim totalPrecio As Decimal = 0


        ' As in AltaCompraInterna, each Length-to-text comparison only tests that the box is not
        ' empty.
        If Trim(Me.txtArticulo.Text.Length) > 0 And Trim(Me.txtCantidad.Text.Length) > 0 And Trim(Me.txtPrecio.Text.Length) > 0 Then
            Try
                cantidad = txtCantidad.Text
            Catch ex As Exception
                cantidad = 0
            End Try
            Try
                precio = txtPrecio.Text
            Catch ex As Exception
                precio = 0
            End Try
            Try
                total = txtTotal.Text
            Catch ex As Exception
                total = 0
            End Try
            Try
                totalPrecio = txtTotalPrecio.Text
            Catch ex As Exception
                totalPrecio = 0
            End Try
            If cantidad <= 0 Then
                ShowMessage.ShowMsg("LA CANTIDAD DEL ARTÍCULO DEBE SER MAYOR A CERO", ShowMsgImage.Alert)
                Me.txtCantidad.Focus()
                Exit Sub
            ElseIf precio <= 0 Then
                ShowMessage.ShowMsg("LA PRECIO DEL ARTÍCULO DEBE SER MAYOR A CERO", ShowMsgImage.Alert)
                Me.txtPrecio.Focus()
                Exit Sub
            End If


            If funciones.BuscarTextoGrid(Me.lblIDArticulo.Text, "ID_ARTICULO", Me.DataGridCompra) = False Then
                ' The column order matches mostrarCompra: id, name, quantity, rango, unit, total,
                ' price, total price, then purchase id, movement-detail id and column 10. New rows
                ' leave the movement-detail id empty, and TSActualizar reads that as "insert".
                Me.DataGridCompra.Rows.Add(Me.lblIDArticulo.Text, Me.txtArticulo.Text, cantidad, Me.txtRango.Text, Me.txtUnidad.Text, total, precio, totalPrecio, Nothing, Nothing, Nothing)
                ' The grand total is updated before the capture boxes are cleared for the next
                ' article.
                CalcularTotal()
                LimpiarArticulo()

                funciones.AlternarColoresGrid(Me.DataGridCompra)
            Else
                ShowMessage.ShowMsg("EL ARTICULO QUE QUIERE AGREGAR YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
                End If
        Else
            ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN ARTICULO, " & vbNewLine & "ESCRIBIR SU CANTIDAD Y PRECIO PARA AGREGARLO A LISTA.")
        End If
    End Sub

    ''' <summary>
    ''' Returns to new-purchase mode. Guardar is shown and the update, cancel and reprint actions
    ''' are hidden, the grid and folio are emptied, and the paid total is set to 0. Save, update and
    ''' cancel all end here, as do their error paths.
    ''' </summary>
    Private Sub limpiar()
        TSCancelar.Visible = False
        TSCancelar.Enabled = False
        txtFolio.Text = ""
        lbFolioCapturado.Text = ""
        Me.txtIDCompra.Text = ""
        Me.lbIdsucursal.Text = ""
        DataGridCompra.Rows.Clear()
        LimpiarArticulo()
        txtFolio.Focus()
        txtPagoTotal.Text = 0
        TSGuardar.Visible = True
        TSActualizar.Visible = False
        btnAgregar.Enabled = True
        checkImprimir.Checked = False
        TSReimprimir.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the article capture area, locks quantity and price, and puts focus back in the search
    ''' box. Grid columns 2 (quantity) and 6 (price) are set read-only again. These are the two
    ''' columns DataGridCompra_CellEndEdit recalculates.
    ''' </summary>
    Private Sub LimpiarArticulo()
        funciones.RecorrerControles(Me.GroupArticulos, False)

        Me.txtArticulo.Text = ""
        Me.lblIDArticulo.Text = ""

        ActivarBotones(False)
        txtArticulo.Focus()
        With DataGridCompra
            .Columns(2).ReadOnly = True
            .Columns(6).ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' Sums TOTALPRECIO over visible rows only. Rows hidden for deletion in edit mode drop out of
    ''' the amount. A cell that cannot be converted counts as 0. For example, visible rows of 90 and
    ''' 12.5 plus a hidden row of 40 give 102.5000.
    ''' </summary>
    Private Sub CalcularTotal()
        Try

            Dim total As Decimal
            Dim precio As Decimal

            For Each p As Object In DataGridCompra.Rows

                ' Rows are typed as Object, so index and Cells are resolved at run time.
                If DataGridCompra.Rows(p.index).Visible = True Then
                    Try
                        precio = p.Cells("TOTALPRECIO").Value
                    Catch ex As Exception
                        precio = 0
                    End Try
                    total = total + precio
                End If
            Next
            txtPagoTotal.Text = Format(total, "#0.0000")


        Catch ex As Exception
            cnx.Log(ex.Message, Name, "CalcularTotal()")
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user keep typing while focus is in the search list. Letters, digits and spaces are
    ''' appended to txtArticulo, and Backspace drops its last character. Each change fires
    ''' txtArticulo_TextChanged, which refilters the list.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) = True Or Char.IsNumber(e.KeyChar) = True Then
                txtArticulo.Text = txtArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtArticulo.Text.Length > 0 Then

                    txtArticulo.Text = Mid(txtArticulo.Text, 1, Len(txtArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticulo.Text = txtArticulo.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the list sends focus back to the search box, so typing continues there.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_Leave(sender As Object, e As EventArgs) Handles DataGridBusquedaCodigo.Leave
        txtArticulo.Focus()
    End Sub

    ''' <summary>
    ''' Delete removes the selected line after confirmation. When a folio has been captured and the
    ''' line already has a movement-detail id in cell 9, the row is only hidden. TSActualizar then
    ''' finds it and deactivates its stored records. Any other row is removed outright. Either way
    ''' the total is recomputed without it.
    ''' </summary>
    Private Sub DataGridCompra_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridCompra.KeyDown
        Dim index As Integer = 0
        If e.KeyCode = Keys.Delete Then
            If Me.DataGridCompra.CurrentRow IsNot Nothing Then
                If funciones.MensajeRespuesta("¿Desea quitar de la lista este articulo?") = MsgBoxResult.Ok Then
                    index = (Me.DataGridCompra.CurrentRow.Index)
                    ' lbFolioCapturado is emptied by limpiar, so after a reset every deletion
                    ' removes the row.
                    If Not Trim(lbFolioCapturado.Text) = "" Then
                        If Trim(DataGridCompra.Rows(DataGridCompra.CurrentRow.Index).Cells(9).Value) = "" Then
                            DataGridCompra.Rows.RemoveAt(DataGridCompra.CurrentRow.Index)
                        Else
                            Me.DataGridCompra.CurrentCell = Nothing
                            DataGridCompra.Rows.Item(index).Visible = False
                        End If
                    Else
                        DataGridCompra.Rows.RemoveAt(DataGridCompra.CurrentRow.Index)
                    End If

                    CalcularTotal()
                End If
            Else
                ShowMessage.ShowMsg("SELECCIONA EL ARTÍCULO DE LA LISTA A ELIMINAR", ShowMsgImage.Alert)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a new purchase by resetting the whole form.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevo.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' Writes the edited grid back to an existing purchase found by folio. Visible rows flagged as
    ''' edited (column 11 = 1) that have a movement-detail id get their quantities and prices
    ''' updated across four tables. Visible rows without that id are inserted as new lines with
    ''' stock increase. Hidden rows with an id are set to status 0. Visible, unflagged rows that
    ''' came from the database are left as they are. If no active purchase matches the folio, the id
    ''' is 0 and new rows are skipped without notice.
    ''' </summary>
    Private Sub TSActualizar_Click(sender As System.Object, e As System.EventArgs) Handles TSActualizar.Click
        Dim IDComInterna As Integer = 0
        Dim IDCompraPrecioArticulo As Integer = 0
        Dim iIDMovimiento As Integer = 0
        Dim ValorReturnPRE As Integer = 0
        Try
            If DataGridCompra.RowCount > 0 Then
                If Trim(Me.txtFolio.Text.Length) = 0 Then
                    ShowMessage.ShowMsg("FAVOR DE CAPTURAR EL FOLIO DE LA COMPRA", ShowMsgImage.Alert)
                    Me.txtFolio.Focus()
                    Exit Sub
                End If
                ' Picks the newest active purchase with this folio in the branch, so a repeated
                ' folio resolves to the most recent one.
                IDComInterna = cnx.DevolverCAMPO(Me.Name, "select id_comprainterna from comprainterna where status=1 and  detalle='" & MySqlHelper.EscapeString(Trim(txtFolio.Text)) & "' and  id_sucursal='" & IDSucursal & "' order by id_comprainterna desc  limit 1; ")
                ' New lines are attached to this purchase's existing inventory movement rather
                ' than to a new movement.
                iIDMovimiento = cnx.DevolverCAMPO(Me.Name, "select id_inventariomovimiento from inventariomovimiento where status=1 and  tabla='COMPRAINTERNA' AND ID_TABLA='" & IDComInterna & "' and  id_sucursal='" & IDSucursal & "'  limit 1; ")

                For i As Integer = DataGridCompra.Rows.Count - 1 To 0 Step -1
                    If DataGridCompra.Rows(i).Visible = True Then
                        ' Column 11 is set to 1 only by DataGridCompra_CellEndEdit. Rows added or
                        ' loaded leave it unset, so they take the Else branch below.
                        If DataGridCompra(11, i).Value = 1 Then
                            'si encontro registro nuevo o modificado en la grilla
                            If Trim(DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value) <> "" Then
                                ' One UPDATE covers the movement detail, its price row, the
                                ' purchase price record and the purchase line, joined by ids and
                                ' branch. Movement and price quantities take TOTAL, while the
                                ' purchase line stores CANTIDAD and TOTAL separately.
                                cnx.manipuladorDatos("update inventariomovimientodetalle imd  inner join inventariomovimientodetalleprecio imdp on (imdp.id_inventariomovimientodetalle = imd.id_inventariomovimientodetalle " & _
                                                " and imdp.ID_sucursal = imd.ID_SUCURSAL) " & _
                                            " inner join compraprecioarticulo cpa on (cpa.id_compraprecioarticulo = imdp.ID_COMPRAPRECIOARTICULO and  cpa.id_sucursal = imdp.id_sucursal)" & _
                                            " inner join comprainternadetalle cid on (cid.id_comprainternadetalle = imd.id_tabla and tabla='COMPRAINTERNADETALLE'  and cid.id_sucursal=imd.id_sucursal)" & _
                                            " set imd.cantidad='" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "', " & _
                                            " imdp.cantidad='" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "', " & _
                                            " imdp.preciounitario='" & CDec(DataGridCompra.Rows(i).Cells("PRECIO").Value) & "', " & _
                                            " cpa.cantidad='" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "', " & _
                                            " cpa.preciounitario='" & CDec(DataGridCompra.Rows(i).Cells("PRECIO").Value) & "', " & _
                                            " cid.cantidad='" & CDec(DataGridCompra.Rows(i).Cells("CANTIDAD").Value) & "', " & _
                                            " cid.cantidadtotal='" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "' " & _
                                            " where imd.id_inventariomovimientodetalle='" & DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value & "' " & _
                                            " and imd.id_sucursal='" & IDSucursal & "';")
                            Else
                                'si no encontro registro exitente entra a realizar la inserción
                                If Trim(DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value) = "" Then
                                    ' Same steps as the save path: ensure the inventario row,
                                    ' create the price record, then the purchase line.
                                    With compra
                                        .sDETALLE = Trim(txtFolio.Text)

                                        If IDComInterna > 0 Then
                                            .iID_ARTICULO = DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value
                                            If cnx.devolverRegistro(Me.Name, "select * from inventario where ID_SUCURSAL = " & IDSucursal & "   AND ID_ARTICULO = " & .iID_ARTICULO & "  ") = False Then
                                                cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET  ID_SUCURSAL = " & IDSucursal & ",  ID_ARTICULO = " & .iID_ARTICULO & ",  EXISTENCIA = 0,  ID_TIPOSALIDA =1,  REORDEN = 1,  MINIMO = 1,  MAXIMO = 1,  STATUS = 1,  FECHAALTA = NOW(),  RECORDAR = 1;")
                                            End If

                                            .iID_COMPRAINTERNA = IDComInterna
                                            .dCANTIDADENTRADA = DataGridCompra.Rows(i).Cells("CANTIDAD").Value
                                            .dCANTIDADTOTAL = DataGridCompra.Rows(i).Cells("TOTAL").Value
                                            .iID_COMPRAINTERNASUCURSAL = IDSucursal
                                            .dPRECIOUNITARIO = DataGridCompra.Rows(i).Cells("PRECIO").Value
                                            ' The price record is created before the line. Its id
                                            ' is later given to the inventory object to link the
                                            ' movement detail to this price.
                                            IDCompraPrecioArticulo = .AltaPrecioArticulo(2)

                                            ' The value returned by this insert is passed below as
                                            ' the COMPRAINTERNADETALLE reference of the new
                                            ' movement detail.
                                            ValorReturnPRE = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNADETALLE SET  ID_ARTICULO = '" & DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value & "', " & _
                                                                                    " ID_COMPRAINTERNA= '" & IDComInterna & "', " & _
                                                                                    " ID_COMPRAINTERNASUCURSAL= '" & IDSucursal & "', " & _
                                                                                    " CANTIDAD='" & CDec(DataGridCompra.Rows(i).Cells("CANTIDAD").Value) & "', " & _
                                                                                    " CANTIDADTOTAL = '" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "', " & _
                                                                                    " ID_SUCURSAL='" & IDSucursal & "', " & _
                                                                                    " STATUS=1" & _
                                                                                    ";", True)

                                            'Aumenta el Inventario
                                            With inventario
                                                ' CANTIDAD and TOTAL go to separate fields. The
                                                ' movement hangs off the movement found above, and
                                                ' the price id comes from AltaPrecioArticulo.
                                                .iID_ARTICULO = DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value
                                                .dCANTIDAD = DataGridCompra.Rows(i).Cells("CANTIDAD").Value
                                                .dCANTIDADTOTAL = DataGridCompra.Rows(i).Cells("TOTAL").Value
                                                .iPRODUCCION = 0
                                                .iCONVERSION = 0
                                                .bCompraInterna = True
                                                .iID_COMPRAPRECIOARTICULO = IDCompraPrecioArticulo
                                                .iID_INVENTARIOMOVIMIENTO = iIDMovimiento
                                                ' The movement detail is recorded first, then the
                                                ' stock is raised.
                                                .AltaDetallesMovInventarioCompraManual("COMPRAINTERNADETALLE", ValorReturnPRE)
                                                .ActualizaAumentaInventario()
                                            End With
                                        End If
                                    End With
                                End If
                            End If
                        Else
                            ' A row that was never edited is written only when it is new, meaning
                            ' it has no movement-detail id.
                            If Trim(DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value) = "" Then
                                With compra
                                    .sDETALLE = Trim(txtFolio.Text)

                                    If IDComInterna > 0 Then
                                        .iID_ARTICULO = DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value
                                        If cnx.devolverRegistro(Me.Name, "select * from inventario where ID_SUCURSAL = " & IDSucursal & "   AND ID_ARTICULO = " & .iID_ARTICULO & "  ") = False Then
                                            cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET  ID_SUCURSAL = " & IDSucursal & ",  ID_ARTICULO = " & .iID_ARTICULO & ",  EXISTENCIA = 0,  ID_TIPOSALIDA =1,  REORDEN = 1,  MINIMO = 1,  MAXIMO = 1,  STATUS = 1,  FECHAALTA = NOW(),  RECORDAR = 1;")
                                        End If

                                        .iID_COMPRAINTERNA = IDComInterna
                                        .dCANTIDADENTRADA = DataGridCompra.Rows(i).Cells("CANTIDAD").Value
                                        .dCANTIDADTOTAL = DataGridCompra.Rows(i).Cells("TOTAL").Value
                                        .iID_COMPRAINTERNASUCURSAL = IDSucursal
                                        .dPRECIOUNITARIO = DataGridCompra.Rows(i).Cells("PRECIO").Value
                                        IDCompraPrecioArticulo = .AltaPrecioArticulo(2)

                                        ValorReturnPRE = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNADETALLE SET  ID_ARTICULO = '" & DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value & "'," & _
                                                                                " ID_COMPRAINTERNA= '" & IDComInterna & "', " & _
                                                                                " ID_COMPRAINTERNASUCURSAL= '" & IDSucursal & "', " & _
                                                                                " CANTIDAD='" & CDec(DataGridCompra.Rows(i).Cells("CANTIDAD").Value) & "', " & _
                                                                                " CANTIDADTOTAL = '" & CDec(DataGridCompra.Rows(i).Cells("TOTAL").Value) & "', " & _
                                                                                " ID_SUCURSAL='" & IDSucursal & "'," & _
                                                                                " STATUS=1" & _
                                                                                ";", True)

                                        'Aumenta el Inventario
                                        With inventario
                                            .iID_ARTICULO = DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value
                                            .dCANTIDAD = DataGridCompra.Rows(i).Cells("CANTIDAD").Value
                                            .dCANTIDADTOTAL = DataGridCompra.Rows(i).Cells("TOTAL").Value
                                            .iPRODUCCION = 0
                                            .iCONVERSION = 0
                                            .bCompraInterna = True
                                            .iID_COMPRAPRECIOARTICULO = IDCompraPrecioArticulo
                                            .iID_INVENTARIOMOVIMIENTO = iIDMovimiento
                                            .AltaDetallesMovInventarioCompraManual("COMPRAINTERNADETALLE", ValorReturnPRE)
                                            .ActualizaAumentaInventario()
                                        End With
                                    End If
                                End With
                            End If
                        End If
                    Else
                        ' A hidden row with a stored movement detail was deleted by the user. Its
                        ' movement detail, price row, price record and purchase line are marked
                        ' status 0, filtered by branch and article.
                        If Trim(DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value) <> "" Then
                            cnx.manipuladorDatos("update inventariomovimientodetalle imd  inner join inventariomovimientodetalleprecio imdp on (imdp.id_inventariomovimientodetalle = imd.id_inventariomovimientodetalle " & _
                                                        " and imdp.ID_sucursal = imd.ID_SUCURSAL) " & _
                                                    " inner join compraprecioarticulo cpa on (cpa.id_compraprecioarticulo = imdp.ID_COMPRAPRECIOARTICULO  and cpa.id_sucursal = imdp.id_sucursal) " & _
                                                    " inner join comprainternadetalle cid on (cid.id_comprainternadetalle = imd.id_tabla and  tabla='COMPRAINTERNADETALLE' and cid.id_sucursal=imd.id_sucursal) " & _
                                                    " set imd.status=0, imd.actualizacion=now(), imdp.status=0, imdp.actualizacion=now(), cpa.status=0, cpa.actualizacion=now()," & _
                                                       " cid.status=0  where imd.id_inventariomovimientodetalle='" & DataGridCompra.Rows(i).Cells("ID_INVENTARIOMOVIMIENTODETALLE").Value & "'" & _
                                                       " and imd.id_sucursal='" & IDSucursal & "' and " & _
                                                       " imd.id_articulo='" & DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value & "';")

                            With inventario
                                .iID_ARTICULO = DataGridCompra.Rows(i).Cells("ID_ARTICULO").Value
                                .dCANTIDADTOTAL = DataGridCompra.Rows(i).Cells("TOTAL").Value
                            End With
                        End If
                    End If
                Next i
                ' After every row is processed the form is reset and success is reported. Any
                ' exception is logged, reported and also resets the form.
                limpiar()
                ShowMessage.ShowMsg("Compra actualizada con éxito", ShowMsgImage.Info)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSActualizar_Click")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR ACTUALIZAR LA COMPRA", ShowMsgImage.Critical)
            limpiar()
        End Try
    End Sub

    ''' <summary>
    ''' Commits a pending cell edit straight away, so the value is stored in the cell while the user
    ''' is still in it.
    ''' </summary>
    Private Sub DataGridCompra_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridCompra.CurrentCellDirtyStateChanged
        Try
            If DataGridCompra.IsCurrentCellDirty Then
                DataGridCompra.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "DataGridCompra_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridCompra_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    ''' <summary>
    ''' When quantity (column 2) or price (column 6) changes, both are normalised to numbers, with
    ''' empty or unconvertible values becoming 0. Column 5 becomes rango (column 3) × quantity, and
    ''' column 7 becomes column 5 × price. Column 11 is flagged for TSActualizar, and the grand
    ''' total is refreshed. For example, rango 12, quantity 4 and price 2 give 48 and 96.
    ''' </summary>
    Private Sub DataGridCompra_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridCompra.CellEndEdit

        Dim id_cantidad As Integer = DataGridCompra.CurrentCell.ColumnIndex
        Dim filter As Integer = DataGridCompra.CurrentRow.Index
        Dim nuevoprecio As Decimal = 0
        Dim nuevoImporte As Decimal = 0
        Try
            ' The column is read from CurrentCell while the row comes from e.RowIndex.
            If id_cantidad = 2 Or id_cantidad = 6 Then
                If DataGridCompra(2, e.RowIndex).Value Is DBNull.Value Or Trim(DataGridCompra(2, e.RowIndex).Value.ToString) = "" Then
                    nuevoImporte = 0
                    DataGridCompra(2, e.RowIndex).Value = nuevoImporte
                Else
                    Try
                        nuevoImporte = DataGridCompra(2, e.RowIndex).Value
                    Catch ex As Exception
                        nuevoImporte = 0
                    Finally
                        DataGridCompra(2, e.RowIndex).Value = nuevoImporte
                    End Try
                End If
                If DataGridCompra(6, e.RowIndex).Value Is DBNull.Value Or Trim(DataGridCompra(6, e.RowIndex).Value.ToString) = "" Then
                    nuevoprecio = 0
                    DataGridCompra(6, e.RowIndex).Value = nuevoprecio
                Else
                    Try
                        nuevoprecio = DataGridCompra(6, e.RowIndex).Value
                    Catch ex As Exception
                        nuevoprecio = 0
                    Finally
                        DataGridCompra(6, e.RowIndex).Value = nuevoprecio
                    End Try
                End If
                DataGridCompra(5, e.RowIndex).Value = DataGridCompra(3, e.RowIndex).Value * nuevoImporte
                DataGridCompra(7, e.RowIndex).Value = DataGridCompra(5, e.RowIndex).Value * nuevoprecio

                DataGridCompra(11, e.RowIndex).Value = 1

                CalcularTotal()

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridCompra_CellContentClick")
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the purchase whose id sits in txtIDCompra, filled by Button1. Declining the prompt
    ''' just resets the form. A single UPDATE sets status 0 on the header, movement, lines, movement
    ''' details and price rows, and subtracts each line's CANTIDADTOTAL from branch stock. For
    ''' example, existence 100 and a line of 36 leave 64. The action is then written to the audit
    ''' log as CANCELO.
    ''' </summary>
    Private Sub TSCancelar_Click(sender As Object, e As EventArgs) Handles TSCancelar.Click
        Try
            If Trim(txtIDCompra.Text) <> "" Then
                'Comprueba si el usuario esta seguro de cancelar la compra
                If funciones.MensajeRespuesta("¿Esta seguro de cancelar la compra?") = MsgBoxResult.Ok = False Then
                    limpiar()
                    Exit Sub
                End If
                ' The join only matches lines whose compraprecioarticulo status is 2 and whose
                ' other records are still active. A line without such a row is neither cancelled
                ' nor taken off stock.
                cnx.manipuladorDatos("update comprainterna ci " & _
                                     "  inner join inventariomovimiento im on (im.id_tabla = ci.id_comprainterna and im.tabla='COMPRAINTERNA' and im.id_sucursal=ci.id_sucursal) " & _
                                     " inner join comprainternadetalle cid on (ci.ID_COMPRAINTERNA = cid.ID_COMPRAINTERNA and ci.ID_SUCURSAL = cid.ID_COMPRAINTERNASUCURSAL) " & _
                                     " inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and  im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL and imd.id_articulo=cid.id_articulo) " & _
                                     " inner join inventariomovimientodetalleprecio imdp on (imd.ID_INVENTARIOMOVIMIENTODETALLE = imdp.id_inventariomovimientodetalle  and imd.id_sucursal = imdp.id_inventariomovimientodetallesucursal) " & _
                                     " inner join compraprecioarticulo cpa on (cpa.id_compraprecioarticulo=imdp.id_compraprecioarticulo and cpa.id_sucursal = imdp.id_sucursal)" & _
                                     " inner join inventario i on (i.id_articulo = cid.id_articulo and i.id_sucursal=cid.id_sucursal) " & _
                                     " set im.status=0, im.actualizacion=now(), imd.status=0, imd.actualizacion=now()," & _
                                     " cid.status=0, ci.status=0, " & _
                                     " ci.actualizacion=now(), imdp.status=0, imdp.actualizacion=now(), " & _
                                     " cpa.status=0, i.existencia=i.existencia - cid.CANTIDADTOTAL " & _
                                     " where ci.status = 1 And cid.status = 1 And im.status = 1 And imd.status = 1 And imdp.status = 1 And cpa.status = 2 " & _
                                     " and ci.id_sucursal='" & IDSucursal & "' " & _
                                     " and ci.id_comprainterna='" & Trim(txtIDCompra.Text) & "';", False)
                cnx.Bitacora(Trim(txtIDCompra.Text), "COMPRAINTERNA", "CANCELO")

                limpiar()
                ShowMessage.ShowMsg("COMPRA CANCELADA CON ÉXITO", ShowMsgImage.Info)
            Else
                txtFolio.Focus()
                ShowMessage.ShowMsg("EL CAMPO FOLIO ES OBLIGATORIO", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSCancelar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form. F9 runs whichever of Guardar or Actualizar is visible, so the same
    ''' key saves in new mode and updates in edit mode.
    ''' </summary>
    Private Sub FormCargarComprasManual_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.TSSalir_Click(sender, e)
            ElseIf e.KeyCode = Keys.F9 Then
                If TSGuardar.Visible = True Then
                    TSGuardar_Click(sender, e)
                ElseIf TSActualizar.Visible = True Then
                    TSActualizar_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "FormCargarComprasManual_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a purchase to edit. Users of the first active administrative user type may pick any
    ''' active purchase of the branch. Everyone else only sees purchases created today. Purchases
    ''' linked to an internal sale are excluded. Choosing one fills txtIDCompra, txtFolio and
    ''' lbIdsucursal and loads its lines.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlCondicion As String = ""
        Try
            txtFolio.Text = ""
            txtIDCompra.Text = ""
            Me.lbIdsucursal.Text = ""
            Me.DataGridCompra.Rows.Clear()
            txtPagoTotal.Text = 0

            ' ********************** si es un administrador entonces puede editar todas las compras del dia
            If cnx.devolverRegistro(Me.Name, "select * from usuario where status=1 and id_usuario='" & IDUsuario & "' and  id_sucursal='" & IDUsuarioSuc & "' and  id_tipousuario=(select id_tipousuario from tipousuario where administrativo=1 and status=1 limit 1)") = True Then
                sqlCondicion = ""
            Else
                sqlCondicion = " and date(c.fechaalta)=date(now()) "
            End If

            ' Each purchase is listed with its lines joined into one text, with each quantity cut
            ' to an integer. For example, 36.5 units of an article read "36 - name".
            ClassBusquedas.MuestraUsuario(cnx.DataTable("select c.ID_COMPRAINTERNA,c.ID_SUCURSAL,c.DETALLE AS FOLIO, group_concat(truncate(cd.CANTIDADTOTAL,0),' - ',a.nombre) as ARTICULOS,c.pagototal as IMPORTE " & _
                                                        " from comprainterna c " & _
                                                        " inner join comprainternadetalle cd on (cd.id_comprainterna=c.id_comprainterna and cd.ID_COMPRAinternaSUCURSAL=c.id_sucursal) " & _
                                                        " inner join articulo a on (a.id_articulo=cd.id_articulo) " & _
                                                        " where c.id_sucursal='" & IDSucursal & "' " & sqlCondicion & _
                                                        " and c.status=1 and c.id_ventainterna is null group by c.id_comprainterna order by c.fechaalta desc;"), Me.txtIDCompra, Me.txtFolio, Me.lbIdsucursal, 0, 2, 1, Me, 0, True)

            If Trim(Me.txtIDCompra.Text).Length > 0 Then
                mostrarCompra()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Button1_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of the purchase in txtIDCompra into the grid, in the same column order as
    ''' AgregarArticulo. The price comes from the movement-detail price row, and totalprecio is
    ''' TOTAL × price truncated to four decimals. The movement-detail id goes to column 9 and a
    ''' literal 0 to column 10. Guardar is hidden, and administrators also get the cancel button.
    ''' </summary>
    Private Sub mostrarCompra()
        Dim dr As MySqlDataReader
        Try
            TSGuardar.Visible = False
            DataGridCompra.Rows.Clear()
            dr = cnx.consulta("SELECT cid.id_articulo, a.nombre, cid.cantidad, if(rango is null, 1, rango) as RANGO," & _
            " CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' ')), ' ' , U.unidad) AS UNIDAD, CID.CANTIDADTOTAL, imdp.preciounitario, truncate((cid.cantidadtotal * imdp.preciounitario ),4) as totalprecio, ci.id_comprainterna, " & _
            " imd.id_inventariomovimientodetalle, 0 " & _
            " FROM comprainterna ci " & _
            " inner join inventariomovimiento im on (im.id_tabla = ci.id_comprainterna and im.tabla='COMPRAINTERNA' and im.id_sucursal=ci.id_sucursal)" & _
            " inner join comprainternadetalle cid on (ci.ID_COMPRAINTERNA = cid.ID_COMPRAINTERNA and ci.ID_SUCURSAL = cid.ID_COMPRAINTERNASUCURSAL)" & _
            " inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and  im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL and imd.id_articulo=cid.id_articulo)" & _
            " inner join inventariomovimientodetalleprecio imdp on (imd.ID_INVENTARIOMOVIMIENTODETALLE = imdp.id_inventariomovimientodetalle  and imd.id_sucursal = imdp.id_inventariomovimientodetallesucursal)" & _
            " /*inner join compraprecioarticulo cpa on (cpa.id_compraprecioarticulo=imdp.id_compraprecioarticulo and cpa.id_sucursal = imdp.id_sucursal)*/ " & _
            " inner join articulo a on (cid.id_articulo = a.id_articulo)" & _
            " inner join linea l on (l.ID_LINEA = a.ID_linea)" & _
            " inner join area are on (are.id_area = l.id_area)" & _
            " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)" & _
            " left join articulorango ar on (ar.ID_ARTICULO = a.ID_ARTICULO) left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)" & _
            " where ci.status=1 and ci.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' " & _
            " and cid.status=1 and im.status=1 and imd.status=1 and imdp.status=1 /*and cpa.status=1*/ " & _
            " and ci.id_comprainterna='" & Trim(txtIDCompra.Text) & "';")

            ' Only lines whose header, movement, movement detail and price rows all have status 1
            ' are returned. Lines already deactivated by an update do not come back.
            If dr.HasRows Then
                While dr.Read
                    Me.DataGridCompra.Rows.Add(dr.GetValue(0), _
                                               dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5), dr.GetValue(6), _
                                               dr.GetValue(7), dr.GetValue(8), dr.GetValue(9), dr.GetValue(10))
                End While
            End If
            dr.Close()
            cnx.Desconecta()
            ' The paid total is rebuilt from the loaded TOTALPRECIO values instead of being read
            ' from the header.
            CalcularTotal()
            If cnx.devolverRegistro(Me.Name, "select * from usuario where status=1 and id_usuario='" & IDUsuario & "' and  id_sucursal='" & IDUsuarioSuc & "' and  id_tipousuario=(select id_tipousuario from tipousuario where administrativo=1 and status=1 limit 1)") = True Then
                TSCancelar.Enabled = True
                TSCancelar.Visible = True
            End If
            funciones.AlternarColoresGrid(Me.DataGridCompra)
        Catch ex As Exception
            ' Disconnects on failure too, because a reader may have been open when the error
            ' occurred.
            cnx.Desconecta()
            cnx.Log(ex.Message, Name, "mostraCompra")
        End Try
    End Sub


    ''' <summary>
    ''' Adds Cantidad to the article's stock in the current branch and stamps the update time as
    ''' yyyy-MM-dd HH:mm:ss text. The branch row must already exist, which AltaCompraInterna makes
    ''' sure of before calling.
    ''' </summary>
    Public Sub AumentaInventario(ByVal IdArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia + " & Cantidad & ",actualizacion = '" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE id_articulo = " & IdArticulo & " AND id_sucursal = " & IDSucursal)
    End Sub

    ''' <summary>
    ''' Subtracts Cantidad from the stored existence of the article and stamps the update time in
    ''' the same format.
    ''' </summary>
    Public Sub DiminuyeInventario(ByVal IdArticulo As Integer, ByVal Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia - " & Cantidad & ",actualizacion = '" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE id_articulo = " & IdArticulo)
    End Sub
End Class
