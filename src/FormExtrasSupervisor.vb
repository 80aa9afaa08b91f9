Imports MySql.Data.MySqlClient

''' <summary>
''' Builds an extra order of articles that the current branch requests from a supplier branch chosen
''' in cmbPedido, and saves it as a supervisor order. Articles are found by typing in txtArticulo,
''' which drives a BusquedaGrid list, or through the btnBuscar dialog, which then loads unit and
''' range through MostrarUnidad. ModificarText keeps txtTotal equal to quantity times range, and
''' AgregarArticulo moves the entry into gridPedido. Later code reads gridPedido's columns by name
''' and by index: 0 ID_ARTICULO, 2 CANTIDAD, 3 RANGO, 4 UNIDAD, 5 UNIDAD2, 6 total, 7 AREA. TSEnviar
''' calls guardarPedido, which inserts one header through the shared inventario object and then one
''' detail per row, cancelling the header if an exception follows. Today's extra orders can be
''' reloaded with btnBuscarPedido, which disables sending until limpiar runs.
''' </summary>
Public Class FormExtrasSupervisor
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private WithEvents mClassArticulo As BusquedaGrid
    Dim inventario As New ClassInventario
    Dim perfil As New ClassPerfiles
    ''' <summary>
    ''' Declared WithEvents so cellTextBox_KeyPress follows whichever text editor gridPedido is
    ''' showing; gridPedido_EditingControlShowing reassigns it each time an editor opens.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Set by VerificarPedidosExtras and read by ValidaExtras together with supplier value 16 (this
    ''' flag) or 17 (extracomisariato).
    ''' </summary>
    Dim extraalmacen As Boolean
    Dim extracomisariato As Boolean
    Dim huella As New ClassHuella
    ''' <summary>
    ''' True only while FormExtras_Shown selects the current branch, so that
    ''' cmbSucursal_SelectedValueChanged does not call limpiar during that programmatic change.
    ''' </summary>
    Dim abortachange As Boolean = False
    Public Sub MostrarUnidad(ByVal ID_Articulo As Integer)
        Dim UNIDAD As MySqlDataReader = Nothing
        Try
            Dim id As String = ""
            ' Uses the branch-specific range table when the article has an active row for this
            ' branch, otherwise the general articulorango table. In the first query the WHERE on
            ' ar.status and ar.id_sucursal keeps only rows that have a matching branch range, so
            ' the left join behaves like an inner join.
            If cnx.devolverRegistro(Me.Name, "SELECT id_articulorangosucursal FROM articulorangosucursal where id_sucursal='" & IDSucursal & "' and id_articulo='" & ID_Articulo & "' and status=1;") = True Then
                UNIDAD = cnx.consulta("  select  LTRIM(RTRIM(CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' '))))) AS UNIDAD, if(rango is null, 1, rango) as RANGO, A.COSTO, U.unidad as UNIDAD2  from  articulo a   " &
                                      " inner join linea l on (l.ID_LINEA = a.ID_linea)  " &
                                      " inner join area are on (are.id_area = l.id_area) " &
                                      " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)  " &
                                      " left join articulorangosucursal ar on (ar.ID_ARTICULO = a.ID_ARTICULO) " &
                                      " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)  " &
                                      " where A.ID_ARTICULO = '" & ID_Articulo & "' and ar.status=1 " &
                                      " and ar.id_sucursal='" & IDSucursal & "' " &
                                      " order by a.ID_LINEA ; ")
            Else
                UNIDAD = cnx.consulta("  select  LTRIM(RTRIM(CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  if(rango is null,'',concat(rango, ' '))))) AS UNIDAD, if(rango is null, 1, rango) as RANGO, A.COSTO, U.unidad as UNIDAD2  from  articulo a   " &
                                        " inner join linea l on (l.ID_LINEA = a.ID_linea)  " &
                                        " inner join area are on (are.id_area = l.id_area) " &
                                        " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)  " &
                                        " left join articulorango ar on (ar.ID_ARTICULO = a.ID_ARTICULO) " &
                                        " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)  " &
                                        " where A.ID_ARTICULO = '" & ID_Articulo & "' order by a.ID_LINEA ; ")
            End If
            ' Only the first row is read. Column 0 joins the range unit and the range with spaces
            ' and is trimmed, for example unit CAJA and rango 12 give "CAJA 12". Column 1 falls
            ' back to 1 when no range exists, and column 3 is the article's base unit.
            If UNIDAD.HasRows Then
                UNIDAD.Read()
                txtUnidad.Text = UNIDAD.GetValue(0)
                txtRango.Text = UNIDAD.GetValue(1)
                txtUnidad2.Text = UNIDAD.GetValue(3)
                ModificarText()
                txtCantidad.Enabled = True
            Else
                ' With no row, both range and unit are cleared and quantity entry is disabled;
                ' txtUnidad2 keeps its previous text.
                txtRango.Text = ""
                txtUnidad.Text = ""
                ModificarText()
                txtCantidad.Enabled = False
            End If
            ' The reader is closed before Desconecta. The catch blocks close it only when it was
            ' actually opened, because consulta may have failed before returning.
            UNIDAD.Close()
            cnx.Desconecta()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "MostrarUnidad")
            If UNIDAD IsNot Nothing AndAlso Not UNIDAD.IsClosed Then UNIDAD.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "MostrarUnidad")
            If UNIDAD IsNot Nothing AndAlso Not UNIDAD.IsClosed Then UNIDAD.Close()
            cnx.Desconecta()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes txtTotal as quantity times range. A blank box counts as 0, and an unparseable box
    ''' is reset to "0". Called after the range changes and when txtCantidad loses focus, so the
    ''' total is current before AgregarArticulo copies it.
    ''' </summary>
    Private Sub ModificarText()
        Dim cantidad As Decimal
        Dim rango As Decimal
        If Trim(txtCantidad.Text) = "" Then
            cantidad = 0
        Else
            Try
                ' Formatting to four decimals and parsing back rounds the value, for example
                ' 2.123456 becomes 2.1235. An unparseable or out-of-range value lands in the
                ' catch.
                cantidad = CDec(Format(CDec(Trim(txtCantidad.Text)), "##,####0.0000"))
            Catch ex As Exception
                cantidad = 0
                txtCantidad.Text = "0"
            End Try
        End If
        If Trim(txtRango.Text) = "" Then
            rango = 0
        Else
            Try
                rango = CDec(Format(CDec(Trim(txtRango.Text)), "##,####0.0000"))
            Catch ex As Exception
                rango = 0
                txtRango.Text = "0"
            End Try
        End If
        ' Example: quantity 3 and range 12 give "36.0000".
        txtTotal.Text = Format(cantidad * rango, "##,####0.0000")
    End Sub
    ''' <summary>
    ''' Lists articles with active inventory in this branch that are not produced by the branch and
    ''' not bought from a supplier, limited to areas supplied by the branch in cmbPedido. Returns
    ''' NUM, NOMBRE and UNIDAD; callers hide column 0 and search on column 1. A MySqlException
    ''' yields an empty table.
    ''' </summary>
    Private Function DataTableArticulos(Optional ByVal Filtrar As Boolean = False) As DataTable
        Dim dtTable As New DataTable
        Dim nombre As String
        Try
            If Filtrar Then
                ' The typed text is escaped so that a quote in it cannot end the SQL literal. With
                ' Filtrar False every matching article is listed.
                nombre = " and NOMBRE LIKE '%" & MySqlHelper.EscapeString(txtArticulo.Text) & "%'"
            Else
                nombre = ""
            End If

            Return cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM, NOMBRE,  U.UNIDAD " & " FROM " &
                                  " articulo a " &
                                  " inner join  inventario i on (a.ID_ARTICULO = i.ID_ARTICULO)   " &
                                  " inner join linea l on (l.ID_LINEA = a.ID_linea) " &
                                  " inner join area are on (are.id_area = l.id_area) " &
                                  " left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " &
                                  " where i.STATUS = 1 and  i.ID_SUCURSAL=" & IDSucursal & " and a.produccionsucursal=0 " &
                                  " and are.id_sucursalproveedor=" & cmbPedido.SelectedValue &
                                  "  AND A.COMPRAPROVEEDORSUC = 0  " & nombre & " ;")

        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "DataTableArticulos")
            Return dtTable
        End Try
    End Function
    ''' <summary>
    ''' Resets the article entry group and the search box. Used after a row is added, when the
    ''' search text is emptied, by limpiar and before an order is reloaded.
    ''' </summary>
    Private Sub LimpiarArticulo()
        Try
            funciones.RecorrerControles(GroupArticulos, False)
            txtArticulo.Text = ""
            lblIDArticulo.Text = ""
            txtArticulo.Focus()
            txtArticulo.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "LimpiarArticulo()")
        End Try
    End Sub
    ''' <summary>
    ''' cmbPedido gets each supplier branch referenced by some area once (GROUP BY removes repeats),
    ''' and cmbSucursal gets the active selling branches. It must run before FormExtras_Shown
    ''' selects the current branch in cmbSucursal.
    ''' </summary>
    Private Sub MostrarSucursalPedido()
        Try
            cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) GROUP BY S.ID_SUCURSAL;", cmbPedido, "NOMBRE", "ID_SUCURSAL")
            cnx.LlenarCombo("select NOMBRE, ID_SUCURSAL from sucursal WHERE status = 1 and venta = 1;", cmbSucursal, "NOMBRE", "ID_SUCURSAL")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "MostrarSucursalPedido")
        End Try
    End Sub
    ''' <summary>
    ''' Sets both extra flags to True unconditionally, so ValidaExtras asks for authorization
    ''' whenever the supplier value is 16 or 17.
    ''' </summary>
    Private Sub VerificarPedidosExtras()
        Try
            Dim sNombresTablas As String = ""
            extraalmacen = True
            extracomisariato = True
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "MostrarSucursalPedido")
        End Try
    End Sub
    ''' <summary>
    ''' Checks in order: article and quantity present, quantity parses to more than zero, article
    ''' not already in gridPedido. Non-numeric quantity parses to 0 and is rejected like zero.
    ''' </summary>
    Private Sub AgregarArticulo()
        Dim cant As Decimal = 0
        Try
            If Trim(txtArticulo.Text.Length) > 0 And Trim(txtCantidad.Text.Length) > 0 Then
                Try
                    cant = CDec(txtCantidad.Text)
                Catch ex As Exception
                    cant = 0
                End Try
                If cant <= 0 Then
                    ShowMessage.ShowMsg("LA CANTIDAD DEL ARTÍCULO DEBE SER MAYOR A CERO", ShowMsgImage.Alert)
                    txtCantidad.Focus()
                    Exit Sub
                End If
                ' Duplicates are detected by the ID_ARTICULO column alone, so the same article
                ' cannot appear twice in one order.
                If funciones.BuscarTextoGrid(lblIDArticulo.Text, "ID_ARTICULO", gridPedido) = False Then
                    ' Cell order must match the grid's columns. AREA stores the current supplier,
                    ' which cmbPedido_SelectionChangeCommitted compares against, and the last cell
                    ' starts as Nothing until gridPedido_CellEndEdit sets it to 1.
                    gridPedido.Rows.Add(lblIDArticulo.Text, txtArticulo.Text, cant, txtRango.Text, txtUnidad.Text, txtUnidad2.Text, txtTotal.Text, cmbPedido.SelectedValue, Nothing)
                    LimpiarArticulo()
                Else
                    ShowMessage.ShowMsg("EL ARTÍCULO QUE QUIERE AGREGAR YA SE ENCUENTRA EN LA LISTA", ShowMsgImage.Alert)
                End If
            Else
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN ARTICULO Y " & vbNewLine & "ESCRIBIR SU CANTIDAD PARA AGREGARLO A LISTA.", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "AgregarArticulo()")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new order: re-enables TSEnviar, which btnBuscarPedido_Click disables, and empties
    ''' the entry fields and the grid.
    ''' </summary>
    Public Sub limpiar()
        TSEnviar.Enabled = True
        LimpiarArticulo()
        gridPedido.Rows.Clear()
    End Sub
    Private Function ValidaExtras() As Boolean
        'PARA EXTRAS DE ALMACEN Y COMISARIATO LLAMA A CORDINADOR PARA AUTORZIAR EL EXTRA
        Dim isValidada As Boolean = False, existehuella As Boolean = False
        ' Suppliers other than 16 and 17, or those whose flag is False, pass without a dialog.
        Try
            If (extraalmacen = True And cmbPedido.SelectedValue = 16) Or (extracomisariato = True And cmbPedido.SelectedValue = 17) Then
                ' FormAutorizacionesSimples is used when the LECTOR_HUELLA configuration value is
                ' 1, otherwise FormAutorizaciones; both are restricted to "SOLO-COORDINADOR" and
                ' can be cancelled.
                existehuella = cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")
                If existehuella Then
                    FormAutorizacionesSimples.opcion = "SOLO-COORDINADOR"
                    FormAutorizacionesSimples.btnCancelar.Visible = True
                    FormAutorizacionesSimples.ShowDialog()
                Else
                    FormAutorizaciones.opcion = "SOLO-COORDINADOR"
                    FormAutorizaciones.Titulo = "COORDINADOR DE SUCURSAL QUE AUTORIZA"
                    FormAutorizaciones.btnCancelar.Visible = True
                    FormAutorizaciones.ShowDialog()
                End If


                ' The outcome is read from IDUsuarioSupervisor after the dialog closes; zero means
                ' nobody authorized. Any exception returns False.
                If IDUsuarioSupervisor = 0 Then
                    isValidada = False
                Else
                    isValidada = True
                End If
            Else
                isValidada = True
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ValidaExtras")
            Return False
        End Try
        Return isValidada
    End Function
    Private Sub guardarPedido()
        Dim idPedidoGenerado As Integer
        Dim filas As DataGridViewRow
        Dim idpedido As Integer = 1
        Dim nombretabla As String = ""
        Try
            ' Nothing is written unless the user confirms, since the saved order cannot be edited
            ' afterwards.
            If ShowMessage.ShowMsg("UNA VEZ ENVIADO EL PEDIDO NO SE PODRÁ MODIFICAR, " & vbNewLine & "VERIFIQUE QUE LAS CANTIDADES SEAN CORRECTAS.", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                With inventario
                    ' The timestamp is taken once and reused in the hash below, so the stored date
                    ' and sIDUNICO come from the same value.
                    .FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(Date.Now)
                    .iID_SUCURSALPEDIDO = cmbPedido.SelectedValue 'Sucursal a donde se envia
                    .iSUPERVISOR = 1
                    idpedido = 1
                    ' MySQL computes the MD5 of origin branch, timestamp, user and destination,
                    ' giving an identifier for this header.
                    .sIDUNICO = cnx.DevolverCAMPO(Me.Name, "SELECT MD5(CONCAT('" & cmbSucursal.SelectedValue & "','" & .FechaRegistroPedido & "','" & IDUsuario & "','" & .iID_SUCURSALPEDIDO & "'));")
                    'Primero Ingresar el pedido
                    idPedidoGenerado = .AltaPedidoSupervisor(cmbSucursal.SelectedValue, 1, idpedido, 0)
                    'luego sus detalles
                    If idPedidoGenerado > 0 Then
                        ' inventario is a single shared object whose detail fields are overwritten
                        ' on every row, so each field must be set before each
                        ' AltaPedidoDetalleSupervisor call.
                        For Each filas In gridPedido.Rows
                            .iID_PEDIDOSUCURSAL = idPedidoGenerado
                            .iID_ARTICULO = filas.Cells("ID_ARTICULO").Value
                            .dCANTIDAD = filas.Cells("CANTIDAD").Value
                            ' Uses UNIDAD when it has text, otherwise UNIDAD2, followed by a space
                            ' and RANGO. For example, an empty UNIDAD, UNIDAD2 "KG" and RANGO 1
                            ' give "KG 1".
                            .sUnidad = IIf(filas.Cells("UNIDAD").Value.ToString = "", filas.Cells("UNIDAD2").Value.ToString + " " + filas.Cells("RANGO").Value.ToString, filas.Cells("UNIDAD").Value.ToString + " " + filas.Cells("RANGO").Value.ToString)
                            .dCANTIDADSUGERIDA = 0
                            ' Stored total is quantity times range, for example 3 times 12 gives
                            ' 36, recomputed here rather than taken from the grid's total column.
                            .dCANTIDADTOTAL = filas.Cells("CANTIDAD").Value * filas.Cells("RANGO").Value
                            .dRango = filas.Cells("RANGO").Value
                            .AltaPedidoDetalleSupervisor(cmbSucursal.SelectedValue, 1)
                        Next
                        ' The form is cleared only after every detail has been inserted.
                        ' VerificarPedidosExtras then sets the extra flags again.
                        limpiar()
                        ShowMessage.ShowMsg("SE GUARDÓ CORRECTAMENTE EL PEDIDO", ShowMsgImage.Info)
                        VerificarPedidosExtras()
                    Else
                        ShowMessage.ShowMsg("SURGIO UN ERROR, NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Alert)
                    End If
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "guardarPedido()")
            ' A line that failed after the order was created cancels the whole order.
            If idPedidoGenerado > 0 Then
                inventario.CancelarPedido(idPedidoGenerado)
            End If
            ShowMessage.ShowMsg("SURGIO UN ERROR, NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Alert)
        End Try
    End Sub
    ''' <summary>
    ''' Today's active orders from this branch with extra not 0. TIPO shows EXTRA for 1, PREVIO for
    ''' 2 and blank otherwise, and FOLIO is the id that MostrarPedido receives.
    ''' </summary>
    Private Function DataTablePedidos() As DataTable
        Dim dtTable As New DataTable
        Try
            Return cnx.DataTable(" select id_pedidosucursal as FOLIO, s.nombre as AREA, case when extra=1 then 'EXTRA' when extra=2 then 'PREVIO' else '' end as TIPO from pedidosucursal p " &
                                    " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " &
                                    " where date(p.fechaalta)=date(now()) and p.status=1 and p.extra<>0 " &
                                    " and p.id_sucursal='" & IDSucursal & "';")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "DataTablePedidos")
            Return dtTable
        End Try
    End Function
    ''' <summary>
    ''' Replaces the grid with the detail rows of one of today's active extra orders from this
    ''' branch; an id outside those filters leaves the grid empty.
    ''' </summary>
    Private Sub MostrarPedido(ByVal idPedido As Integer)
        Dim reader As MySqlDataReader = Nothing
        Dim sucursal As Integer
        Dim extras As Integer
        Try
            LimpiarArticulo()
            gridPedido.Rows.Clear()
            reader = cnx.consulta("select a.id_articulo, a.nombre, pd.cantidad, pd.rango, pd.unidad, pd.total, p.id_sucursalpedido, p.extra " &
                                 " from pedidosucursal p " &
                                 " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " &
                                 " inner join pedidosucursaldetalle pd on  (pd.id_pedidosucursal = p.id_pedidosucursal and pd.ID_PEDIDOSUCURSALSUCURSAL = p.id_sucursal) " &
                                 " inner join articulo a on (a.id_articulo = pd.id_articulo) " &
                                 " where date(p.fechaalta)=date(now()) and p.status=1 and pd.status=1 " &
                                 " and p.extra<>0 and p.id_sucursal='" & IDSucursal & "' and p.id_pedidosucursal='" & idPedido & "';")
            If reader.HasRows Then
                While reader.Read()
                    sucursal = reader.GetValue(6)
                    extras = reader.GetValue(7)
                    ' UNIDAD2 is left blank and the total comes from the stored detail. Column 4
                    ' receives the stored unit text, which guardarPedido already built as unit
                    ' plus range.
                    gridPedido.Rows.Add(reader.GetValue(0), reader.GetValue(1), reader.GetValue(2), reader.GetValue(3), reader.GetValue(4), "", reader.GetValue(5), reader.GetValue(6), Nothing)
                End While

                ' All rows belong to one order, so the supplier of the last row read selects that
                ' order's supplier in cmbPedido.
                cmbPedido.SelectedValue = sucursal


            End If
            reader.Close()
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataTablePedidos")
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            cnx.Desconecta()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the typeahead list to txtArticulo and gridArticulos. ColumnaDefault 1 matches the
    ''' NOMBRE column returned by DataTableArticulos.
    ''' </summary>
    Private Sub FormExtras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mClassArticulo = New BusquedaGrid
        With mClassArticulo
            .Iniciar(txtArticulo, gridArticulos)
            .AltoLista = 400
            .ColumnaDefault = 1      ' Columna a buscar **
            .ShowToolTip = False         ' Muestran tool tips con el nombre de la columna y valor
            .ShowDialog = True
            .Forma = 37
        End With
    End Sub
    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged
        Try
            With mClassArticulo
                If txtArticulo.Text.Length > 0 Then
                    ' Each keystroke re-runs the filtered query. Column 0 (NUM) is hidden and the
                    ' name column is widened before the list is shown.
                    .LlenarGrid(DataTableArticulos(True))
                    .m_DataGridView.Columns(0).Visible = False
                    .m_DataGridView.Columns(1).MinimumWidth = 300
                    .showList()
                Else
                    ' Emptying the search box also clears the article id and the entry fields.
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
    ''' Runs on Shown, after the form is displayed. It fills the combos first, so the current branch
    ''' can then be selected in cmbSucursal without the change handler clearing the form.
    ''' </summary>
    Private Sub FormExtras_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        MostrarSucursalPedido()
        VerificarPedidosExtras()
        abortachange = True
        cmbSucursal.SelectedValue = IDSucursal
        abortachange = False
    End Sub
    Private Sub cmbPedido_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbPedido.SelectionChangeCommitted
        Dim cont As Integer = 0
        Dim id As Integer
        Dim filas As DataGridViewRow
        Dim resp As Boolean
        Try
            ' Counts rows whose AREA differs from the newly chosen supplier and remembers the AREA
            ' of the last such row.
            If gridPedido.RowCount > 0 Then
                For Each filas In gridPedido.Rows
                    If filas.Cells("AREA").Value <> cmbPedido.SelectedValue Then
                        cont += 1
                        id = filas.Cells("AREA").Value
                    End If
                Next
                ' For example, rows for supplier 16 and a switch to 17: confirming empties the
                ' list, while declining puts 16 back. SelectionChangeCommitted is raised only by
                ' user action, so setting SelectedValue here does not re-enter this handler.
                If cont > 0 Then 'Si hay articulos guardados en la lista
                    resp = ShowMessage.ShowMsg("SE ELIMINARÁN LOS ARTÍCULOS QUE HAS AGREGADO A LA LISTA", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes
                    If resp = True Then 'Si se va limpiar la lista por las diferencias
                        LimpiarArticulo()
                        gridPedido.Rows.Clear()
                    Else
                        cmbPedido.SelectedValue = id
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "cmbPedido_SelectionChangeCommitted")
        End Try
    End Sub
    ''' <summary>
    ''' Keys typed while the result list has focus are forwarded to txtArticulo, so its TextChanged
    ''' keeps refining the search. Backspace drops the last character, and other keys are ignored.
    ''' </summary>
    Private Sub gridArticulos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridArticulos.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtArticulo.Text = txtArticulo.Text + e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtArticulo.Text.Length > 0 Then
                    txtArticulo.Text = Mid(txtArticulo.Text, 1, Len(txtArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticulo.Text = txtArticulo.Text + " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridArticulos_KeyPress")
        End Try
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' Shows the unfiltered article list in a dialog; when an article is picked its id
            ' lands in lblIDArticulo and its unit and range are loaded.
            ClassBusquedas.MuestraArticulo(DataTableArticulos(False), lblIDArticulo, txtArticulo, 0, 1, Me, 5)
            If lblIDArticulo.Text.Length > 0 Then
                MostrarUnidad(lblIDArticulo.Text)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "btnBuscar_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBuscar_Click")
        End Try
    End Sub
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        AgregarArticulo()
    End Sub
    Private Sub cmbPedido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPedido.KeyPress
        funciones.TAB(e)
    End Sub
    Private Sub txtArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArticulo.KeyPress
        funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' Besides the helper filters on numbers and a single point, TAB handling applies only once the
    ''' box already has text.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If txtCantidad.Text.Length > 0 Then
            funciones.TAB(e)
        End If
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtCantidad.Text, e, True)
    End Sub
    Private Sub txtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotal.KeyPress
        funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' Keeps txtTotal in step with the typed quantity before the row is added.
    ''' </summary>
    Private Sub txtCantidad_Leave(sender As Object, e As EventArgs) Handles txtCantidad.Leave
        ModificarText()
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        limpiar()
    End Sub
    Private Sub TSEnviar_Click(sender As Object, e As EventArgs) Handles TSEnviar.Click
        Try
            ' An order needs at least one row; an empty grid only shows a warning and focuses the
            ' search box.
            If Me.gridPedido.Rows.Count > 0 Then
                guardarPedido()
            Else
                ShowMessage.ShowMsg("ES NECESARIO AGREGAR ARTÍCULOS AL PEDIDO", ShowMsgImage.Alert)
                txtArticulo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPedido()")
        End Try
    End Sub
    ''' <summary>
    ''' Commits each change immediately, so the cell value updates while the user is still editing
    ''' instead of only when the cell is left.
    ''' </summary>
    Private Sub gridPedido_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridPedido.CurrentCellDirtyStateChanged
        Try
            If gridPedido.IsCurrentCellDirty Then
                gridPedido.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "gridPedido_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridPedido_CurrentCellDirtyStateChanged")
        End Try
    End Sub
    Private Sub gridPedido_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridPedido.EditingControlShowing
        Try
            'Se referencia el objeto cell para ocuparse por el keypress 
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            With e.CellStyle
                With e.CellStyle
                    .Font = New System.Drawing.Font(.Font.FontFamily, 10, FontStyle.Bold)
                    .BackColor = Color.Beige
                End With
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridPedido_EditingControlShowing")
        End Try
    End Sub
    ''' <summary>
    ''' Filters keys only in column 2 (quantity): digits and control keys pass, and a single decimal
    ''' point is allowed. A point typed into an empty cell is replaced by "0." through SendKeys,
    ''' whose re-sent "." then passes because the text is "0". Other columns are not filtered.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim col As Integer = gridPedido.CurrentCell.ColumnIndex
        'columnas permitidas decimales
        'columnas permitidas decimales
        Dim col2 As TextBox = TryCast(sender, TextBox)
        Dim delim As String
        Dim esPunto As Boolean
        Dim permitirDecPunto As Boolean
        Try
            'Columna 2 Cantidad Kg
            If col = 2 Then
                If (col2 Is Nothing) Then
                    e.Handled = True
                    Return
                End If

                delim = Nothing
                Select Case e.KeyChar

                    Case "."c
                        delim = "."
                        If col2.TextLength = 0 Then
                            SendKeys.Send("{0}")
                            SendKeys.Send("{" & delim & "}")
                            e.Handled = True
                            Exit Sub
                        End If
                        esPunto = True
                        permitirDecPunto = True

                    Case Else
                        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
                            permitirDecPunto = True
                        Else
                            e.Handled = True
                            Exit Sub
                        End If
                End Select

                ' When the whole text is selected, a typed digit or point first clears it. This
                ' also keeps the old text's point from blocking a new one below.
                If permitirDecPunto And col2.SelectionLength = col2.TextLength And Not Char.IsControl(e.KeyChar) Then
                    col2.Text = String.Empty
                End If

                If esPunto Then
                    If col2.Text.Length <= 0 And delim = "." Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" & delim & "}")
                        e.Handled = True
                        Exit Sub
                    End If

                    ' A second point is rejected, for example "1.5" followed by "." stays "1.5".
                    If col2.Text.IndexOf(delim) >= 0 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "cellTextBox_KeyPress")
        End Try
    End Sub
    ''' <summary>
    ''' Normalizes quantity (column 2) and range (column 3) to Decimal, turning blank or invalid
    ''' values into 0. It then sets column 6 to their product, for example 2.5 times 12 gives 30.
    ''' </summary>
    Private Sub gridPedido_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles gridPedido.CellEndEdit
        Dim cant As Decimal = 0
        Dim rango As Decimal = 0
        Try
            If gridPedido.Item(2, e.RowIndex).Value Is Nothing OrElse gridPedido.Item(2, e.RowIndex).Value Is DBNull.Value OrElse Trim(gridPedido.Item(2, e.RowIndex).Value.ToString) = "" Then
                cant = 0
                gridPedido.Item(2, e.RowIndex).Value = cant
            Else
                Try
                    cant = CDec(gridPedido.Item(2, e.RowIndex).Value)
                Catch ex As Exception
                    cant = 0
                Finally
                    ' Finally writes the value back even on success, so the cell holds a Decimal
                    ' instead of the typed string.
                    gridPedido.Item(2, e.RowIndex).Value = cant
                End Try
            End If
            If gridPedido.Item(3, e.RowIndex).Value Is Nothing OrElse gridPedido.Item(3, e.RowIndex).Value Is DBNull.Value OrElse Trim(gridPedido.Item(3, e.RowIndex).Value.ToString) = "" Then
                rango = 0
                gridPedido.Item(3, e.RowIndex).Value = rango
            Else
                Try
                    rango = CDec(gridPedido.Item(3, e.RowIndex).Value)
                Catch ex As Exception
                    rango = 0
                Finally
                    gridPedido.Item(3, e.RowIndex).Value = rango
                End Try
            End If
            gridPedido.Item(6, e.RowIndex).Value = cant * rango
            ' Every edited row gets 1 in column 8, while rows added by AgregarArticulo and
            ' MostrarPedido start with Nothing there.
            gridPedido.Item(8, e.RowIndex).Value = 1
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "gridPedido_CellEndEdit")
        End Try
    End Sub
    Private Sub btnBuscarPedido_Click(sender As Object, e As EventArgs) Handles btnBuscarPedido.Click
        Try
            ' Sending is disabled before the dialog opens and stays disabled even if nothing is
            ' chosen; only limpiar, from Nuevo or a branch change, re-enables it.
            TSEnviar.Enabled = False
            ClassBusquedas.MuestraArticulo(DataTablePedidos(), lbIDPedido, txtPedido, 0, 0, Me, 5)
            If lbIDPedido.Text.Length > 0 Then
                MostrarPedido(lbIDPedido.Text)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "btnBuscar_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBuscar_Click")
        End Try
    End Sub
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Changing the origin branch discards the order in progress, except during the programmatic
    ''' selection in FormExtras_Shown.
    ''' </summary>
    Private Sub cmbSucursal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSucursal.SelectedValueChanged
        If abortachange = True Then
            Exit Sub
        End If
        limpiar()
    End Sub
End Class
