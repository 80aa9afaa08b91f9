' Handles the customer-lookup and courtesy-code side of a phone sale form. Pressing Enter in the
' phone box runs BusquedaCliente, which counts active, non-remote customers with that phone. A
' single match loads the ids into the labels and calls buscarCliente, which copies the shared
' cliente object's fields into the form. Several matches open a picker grid, and choosing a row
' there also ends in buscarCliente. No match flags a new record. The flags busquedaGrid,
' busquedaColonia, encontrado and actualizar are shared across handlers: they stop programmatic
' text changes from reopening search lists and mark a loaded customer as edited.
Imports WindowsApplication1.ClassConexion
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits Form

#Region "EVENTOS CAJAS DE TEXTO"
    ''' <summary>
    ''' Acts only on Enter. The code is first looked up as an active loyalty card (STATUS=1,
    ''' CLAVE=1). If no card matches, it is resolved as a courtesy through ventas.buscaCortesia.
    ''' </summary>
    Private Sub txtFolioCortesia_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFolioCortesia.KeyDown
        Try
            Dim encontrados As Boolean = False
            Dim encontroCortesia As Boolean = False
            If e.KeyCode = Keys.Enter Then
                Dim idcortesia As String = ""
                Dim cantidad As Double = 0
                If Trim(txtFolioCortesia.Text) <> "" Then
                    ' promocion is reset before every lookup, whichever branch follows.
                    promocion = False
                    ' This query only tests whether a row exists; the same statement runs again
                    ' below to read the name.
                    encontrados = cnx.devolverRegistro(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(txtFolioCortesia.Text)) & "' LIMIT 1;")
                    If encontrados Then
                        ' The IF turns a NULL APELLIDO into an empty string so that MySQL CONCAT
                        ' does not return NULL. For example, NOMBRE 'ANA' with no surname gives
                        ' 'ANA '.
                        txtPara.Text = cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(txtFolioCortesia.Text)) & "' LIMIT 1;")
                        ' In this branch codigoCortesia holds the card number; in the courtesy
                        ' branch it holds cortesia_id instead.
                        codigoCortesia = Trim(txtFolioCortesia.Text)
                        btnAplicaCortesia.Enabled = True
                        btnAplicaCortesia.Focus()
                    Else
                        With ventas
                            ' buscaCortesia returns the article id to add (possibly empty) and
                            ' fills the cortesia_* properties read on the following lines, so it
                            ' must run before them.
                            idcortesia = .buscaCortesia(Trim(txtFolioCortesia.Text))
                            txtPara.Text = .cortesia_empresa
                            txtAutoriza.Text = .cortesia_autoriza
                            cantidad = .cortesia_cantidad
                            codigoCortesia = .cortesia_id
                            lbIDSuc.Text = .cortesia_idsucursal
                            lbIDCortesia.Text = .cortesia_idcortesia
                            encontroCortesia = .encontroCortesia

                            ' A nonzero Cortesia_Venta marks the courtesy as a gift, and chkRegalo
                            ' then decides the last argument passed to AgregaArticuloyCompuesto
                            ' below.
                            If .Cortesia_Venta <> 0 Then
                                Me.chkRegalo.Checked = True
                                Me.txtMotivoCortesia.Text = "REGALO CLIENTE FRECUENTE"
                            End If

                        End With

                        ' A non-empty id means the courtesy brings its own article. The sale table
                        ' is cleared first so the sale holds only that article, added with 0 as
                        ' the second argument and the courtesy's quantity.
                        If Trim(idcortesia) <> "" Then
                            ventas.VentaTable.Clear()
                            If chkRegalo.Checked Then
                                AgregaArticuloyCompuesto(idcortesia, 0, cantidad, True)
                            Else

                                AgregaArticuloyCompuesto(idcortesia, 0, cantidad, False)
                            End If

                            ' Totals are recalculated after the grid changes, then rows are
                            ' recoloured by their cantidad column.
                            CalcularTotalVenta()
                            ventas.colorearGrid("cantidad", DataGridVenta)
                            btnAplicaCortesia.Enabled = True
                        Else

                            ' With an empty id, encontroCortesia separates "not usable"
                            ' (everything is reset) from "found but with no article". In the
                            ' second case the courtesy applies to products already in the sale, so
                            ' at least one grid row is required.
                            If Not encontroCortesia Then
                                ventas.VentaTable.Clear()
                                txtFolioCortesia.Text = ""
                                txtFolioCortesia.Focus()
                                btnAplicaCortesia.Enabled = False
                                ShowMessage.ShowMsg("LA CORTESÍA NO SE ENCONTRÓ, " & vbNewLine & "HA SIDO CANJEADA, " & vbNewLine & "O NO PERTENECE A LA SUCURSAL", ShowMsgImage.Alert)
                            Else
                                If DataGridVenta.RowCount > 0 Then
                                    btnAplicaCortesia.Enabled = True
                                Else
                                    ShowMessage.ShowMsg("AGREGA PRODUCTOS A LA VENTA, " & vbNewLine & "DESPUÉS INGRESA EL CÓDIGO Y PRESIONA" & vbNewLine & "EL BOTÓN ""APLICAR CORTESIA"".", ShowMsgImage.Alert)
                                End If

                            End If

                        End If
                    End If
                Else
                    ' An empty or blank code only refocuses the box and warns; no query runs.
                    txtFolioCortesia.Focus()
                    ShowMessage.ShowMsg("EL CAMPO ES OBLIGATORIO: CÓDIGO", ShowMsgImage.Alert)
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged, so the user sees no message when a lookup throws.
            cnx.Log(ex.Message, Me.Name, "txtFolioCortesia_KeyDown()")
        End Try
    End Sub

    ''' <summary>
    ''' Removes promotion rows whose conditions no longer hold. arregloIds is a comma list of
    ''' product ids that may be quoted; for example "'12','15'" becomes "12,15" below.
    ''' </summary>
    Private Sub EliminaPromoVenta(Optional ByVal arregloIds As String = "")

        Dim idprom As String = ""
        Dim idPromoaplica As String = ""
        Dim aplica As String = ""
        Dim arrayIds() As String
        Dim arraAplica() As String
        Dim IdProductoAplica As Boolean = False

        Try


            ' The loop walks backwards because rows are deleted inside it. The guard on the next
            ' line is needed because the inner loops can delete several rows at once, leaving the
            ' count smaller than i.
            For i = DataGridVenta.Rows.Count - 1 To 0 Step -1
                If i > DataGridVenta.Rows.Count - 1 Then Continue For

                ' A row is examined only if it has promo = 1 and non-empty id_promocion, cantidad
                ' and compraminima values.
                If Not DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString() = "" And DataGridVenta.Rows(i).Cells("promo").Value = 1 And Not DataGridVenta.Rows(i).Cells("cantidad").Value.ToString() = "" And Not DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "" Then
                    ' First case: the promotion's minimum purchase exceeds the current total. For
                    ' example, compraminima 500 against a total of 420 removes every row carrying
                    ' that id_promocion.
                    If Not DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "" And Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString()) > Convert.ToDouble(Me.txtTotalVenta.Text) Then
                        idPromoaplica = DataGridVenta.Rows(i).Cells("id_promocion").Value

                        For z = DataGridVenta.Rows.Count - 1 To 0 Step -1

                            If DataGridVenta.Rows(z).Cells("promo").Value = 1 And Not DataGridVenta.Rows(z).Cells("id_promocion").Value.ToString() = "" Then

                                If DataGridVenta.Rows(z).Cells("id_promocion").Value = idPromoaplica Then
                                    ' Each removed row's column 4 is subtracted from the total,
                                    ' which is reformatted (1234.5 becomes "1,234.50"). Later
                                    ' comparisons in the loop use this reduced total.
                                    txtTotalVenta.Text = Format(CDec(Me.txtTotalVenta.Text - DataGridVenta.Rows(z).Cells(4).Value), "##,##0.00")
                                    DataGridVenta.Rows.RemoveAt(z)
                                End If

                            End If


                        Next

                    ElseIf Not DataGridVenta.Rows(i).Cells("compraminima").Value.ToString() = "" And Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString()) < Convert.ToDouble(Me.txtTotalVenta.Text) And Not DataGridVenta.Rows(i).Cells("aplica").Value.ToString() = "" Then
                        ' Second case: the total is above the minimum and the row lists applicable
                        ' ids. A total exactly equal to compraminima matches neither case and
                        ' leaves the row untouched.
                        idPromoaplica = DataGridVenta.Rows(i).Cells("id_promocion").Value
                        aplica = DataGridVenta.Rows(i).Cells("aplica").Value
                        arregloIds = Replace(arregloIds, "'", "")
                        arrayIds = arregloIds.Split(",")
                        arraAplica = aplica.Split(",")

                        ' The flag is reset for each row, then every aplica id is compared with
                        ' every passed id as exact strings. For example, aplica "3,7" with
                        ' arregloIds "7,9" finds 7 and keeps the promotion. " 7" with a space
                        ' would not match.
                        IdProductoAplica = False
                        For r1 As Integer = 0 To arraAplica.Length() - 1
                            Dim id1 As String = arraAplica(r1)
                            For r2 As Integer = 0 To arrayIds.Length - 1
                                Dim id2 As String = arrayIds(r2)

                                If id1 = id2 Then
                                    IdProductoAplica = True
                                End If
                            Next
                        Next


                        ' If none of the sale's product ids appear in the promotion's aplica list,
                        ' all rows of that promotion are removed and subtracted from the total, as
                        ' in the first case.
                        If Not IdProductoAplica Then
                            For z = DataGridVenta.Rows.Count - 1 To 0 Step -1

                                If DataGridVenta.Rows(z).Cells("promo").Value = 1 And Not DataGridVenta.Rows(z).Cells("id_promocion").Value.ToString() = "" Then
                                    If DataGridVenta.Rows(z).Cells("id_promocion").Value = idPromoaplica Then
                                        txtTotalVenta.Text = Format(CDec(Me.txtTotalVenta.Text - DataGridVenta.Rows(z).Cells(4).Value), "##,##0.00")
                                        DataGridVenta.Rows.RemoveAt(z)
                                    End If

                                End If


                            Next
                        End If

                    End If

                End If
            Next
        Catch ex As Exception
            ' Failures are logged under this method's name and the loop stops at the failing row.
            cnx.Log(ex.Message, Me.Name, "EliminaPromoVenta()")
        End Try

    End Sub


    ''' <summary>
    ''' A card number is required. It is handed to FormAltaClientes together with the name of the
    ''' form to return to, and that form is shown modally and centred.
    ''' </summary>
    Private Sub btnAltaTarjeta_Click(sender As Object, e As EventArgs) Handles btnAltaTarjeta.Click
        If Trim(txtNumTarjeta.Text) = "" Then
            ShowMessage.ShowMsg("EL CAMPO NUM DE TARJETA ES OBLIGATORIO", ShowMsgImage.Alert)
            Exit Sub
        Else
            FormAltaClientes.TarjetaPuntos = Trim(txtNumTarjeta.Text)
            FormAltaClientes.formularioRetorna = "FormVentaTelefono"
            funciones.Centrar(FormAltaClientes)
            FormAltaClientes.ShowDialog()
        End If
    End Sub

    'ID TELEFONO TABLE PHONE
    Private Sub txtTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono.KeyPress
        ' The configuration value is read on every keypress, not only on Enter. BusquedaCliente
        ' uses it, and a value of "1" swaps in the configured event phone.
        Dim operativosalidaregreso As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            BusquedaCliente(operativosalidaregreso)
        End If

        ' The filters run after the Enter check, so pressing Enter still triggers the search.
        funciones.SoloNumeros(e)
        funciones.SinPunto(txtTelefono.Text, e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If

    End Sub

    ''' <summary>
    ''' Validates the phone and decides between one match, several matches or none. Several matches
    ''' are shown in a list; one match or a later grid selection continues in buscarCliente.
    ''' </summary>
    Private Sub BusquedaCliente(Optional ByVal operativosalidaregreso As String = "", Optional ByVal nombreoperativo As String = "", Optional ByVal apellidooperativo As String = "")


        Try
            Dim encontrado As Integer = 0
            Dim telefono As String = ""
            Dim telefonoEvento As String = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'TELEFONO CLIENTE EVENTO';")

            ' In operator mode ("1"), the typed phone is replaced by the event phone before the
            ' length check.
            If operativosalidaregreso = "1" Then
                txtTelefono.Text = telefonoEvento
            End If
            ' At least 6 characters are required after trimming; "55123" is rejected before any
            ' query runs.
            If Trim(txtTelefono.Text).Length < 6 Then
                ShowMessage.ShowMsg("EL NÚMERO DE TELÉFONO DEBE " & vbNewLine & "TENER AL MENOS 6 DÍGITOS", ShowMsgImage.Alert)
                Exit Sub
            End If
            ' The id labels are cleared first so a previous customer's ids cannot reach
            ' buscarCliente.
            lbIDCliente.Text = ""
            lbIDClienteSuc.Text = ""
            telefono = Trim(txtTelefono.Text)
            ' Counts active, non-remote (ID_CLIENTEREMOTO = 0) customers with this phone. The LEFT
            ' join keeps customers without a colonia in the count.
            encontrado = cnx.DevolverCAMPO(Me.Name, " select count(*)  from cliente cli   inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal)   LEFT join colonia co on (cli.ID_COLONIA = CO.ID_COLONIA and cli.id_coloniasucursal = co.id_sucursal)  WHERE t.TELEFONO = '" & MySqlHelper.EscapeString(Trim(telefono)) & "' AND CLI.STATUS=1 AND CLI.ID_CLIENTEREMOTO = 0;")
            If encontrado > 0 Then
                ' limpiaDatosCliente runs before filling, which is why the phone text is written
                ' back afterwards.
                limpiaDatosCliente()

                If encontrado = 1 Then
                    ' For a single match, the customer id and its branch id are fetched by two
                    ' separate queries with the same filter. buscarCliente then reads them from
                    ' the labels.
                    lbIDCliente.Text = cnx.DevolverCAMPO(Me.Name, "select cli.id_cliente  from cliente cli   inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal)   WHERE t.TELEFONO = '" & MySqlHelper.EscapeString(Trim(telefono)) & "' AND CLI.STATUS=1 AND CLI.ID_CLIENTEREMOTO = 0;")
                    lbIDClienteSuc.Text = cnx.DevolverCAMPO(Me.Name, "select cli.id_sucursal  from cliente cli   inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal)   WHERE t.TELEFONO = '" & MySqlHelper.EscapeString(Trim(telefono)) & "' AND CLI.STATUS=1 AND CLI.ID_CLIENTEREMOTO = 0;")
                    'llenar datos cliente
                    buscarCliente("", operativosalidaregreso, nombreoperativo, apellidooperativo)
                Else
                    'encontro mas de uno, mostramos grid
                    If Not busquedaGrid Then
                        ' The list is skipped while busquedaGrid is set. The hidden first two
                        ' columns hold id_cliente and id_sucursal for the chosen row.
                        mClassBuscaTel.LlenarGrid(cnx.DataTable(" select id_cliente, cli.id_sucursal, cli.NOMBRE, upper(CO.NOMBRE) AS COLONIA,/*cli.APELLIDO,*/ cli.CALLE,cli.NUMERO,t.TELEFONO,cli.DETALLES/*,  cli.EMAIL , cli.INTERIOR*/  from cliente cli   inner join telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal)   LEFT join colonia co on (cli.ID_COLONIA = CO.ID_COLONIA and cli.id_coloniasucursal = co.id_sucursal)  WHERE t.TELEFONO = '" & MySqlHelper.EscapeString(Trim(telefono)) & "' AND CLI.STATUS=1 AND CLI.ID_CLIENTEREMOTO = 0;"))
                        mClassBuscaTel.m_DataGridView.Columns(0).Visible = False
                        mClassBuscaTel.m_DataGridView.Columns(1).Visible = False
                        mClassBuscaTel.showList()
                    End If
                    ' The flag is cleared here so it suppresses the list only once.
                    busquedaGrid = False
                End If

                txtTelefono.Text = telefono
            Else
                ' With no match, the typed phone is kept, focus moves on to the address, and
                ' registroNuevo marks the customer as new.
                txtTelefono.Text = telefono
                txtExtension.Focus()
                registroNuevo = True
            End If


        Catch ex As Exception
            ' The connection is closed before the error is logged.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "BusquedaCliente")
        End Try


    End Sub

    ''' <summary>
    ''' This handler and the other field handlers below first apply the funciones filters. Only a
    ''' letter or digit sets actualizar, so Tab or Backspace alone does not mark a loaded customer
    ''' as changed.
    ''' </summary>
    Private Sub txtApellido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtApellido.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtApellido.Text, e)
        funciones.SoloLetras(e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtCalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCalle.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCalle.Text, e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtNumero.Text, e)
        funciones.SinComillas(txtNumero.Text, e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtnumInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnumInt.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtnumInt.Text, e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub
    Private Sub txtColonia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColonia.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtColonia.Text, e)
        funciones.SoloLetras(e)

        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        funciones.TAB(e)
        funciones.SinPunto(txtCP.Text, e)
        funciones.SoloNumeros(e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub cmbLocalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbLocalidad.KeyPress
        funciones.TAB(e)
        'ELIMINA RESTRICCION SI EM ENGANCHO CON UN CLIENTE REMOTO
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    'GRID COLONIA
    Private Sub gridColonia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridColonia.KeyPress
        Try


            ' Typing while the colonia grid has focus is mirrored into txtColonia, whose
            ' TextChanged handler filters the list again. Space is appended, and Backspace removes
            ' one character only when there is text.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtColonia.Text = txtColonia.Text + e.KeyChar
            ElseIf e.KeyChar = ControlChars.Back Then
                If txtColonia.Text.Length > 0 Then
                    ' Backspace removes the last character.
                    txtColonia.Text = Mid(txtColonia.Text, 1, Len(txtColonia.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtColonia.Text = txtColonia.Text + " "
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "gridColonia_KeyPress")
        End Try
    End Sub

    'GRID TELEFONO
    Private Sub gridTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridTelefono.KeyPress
        Try
            Dim operativosalidaregreso As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            ' Digits and Backspace are ignored here. Escape leaves the grid, and Enter loads the
            ' selected customer.
            If Char.IsNumber(e.KeyChar) Then

            ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
                txtExtension.Focus()
            ElseIf e.KeyChar = ControlChars.Back Then

            ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                ' The flag is set before the call, but buscarCliente reassigns busquedaGrid from
                ' cliente.encontro.
                busquedaGrid = True
                buscarCliente("", operativosalidaregreso, "", "")
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "gridTelefono_KeyPress")
        End Try


    End Sub


#End Region

#Region "CAJAS DE TEXTO TEXTCHANGE"


    ''' <summary>
    ''' Any text change clears the colonia id, postal code and delivery price. The search list opens
    ''' only when both busquedaColonia and busquedaGrid are false. Both flags are reset at the end,
    ''' so each suppresses exactly one change.
    ''' </summary>
    Private Sub txtColonia_TextChanged(sender As Object, e As EventArgs) Handles txtColonia.TextChanged
        Try
            lbIDColonia.Text = ""
            lbIDColSuc.Text = ""
            txtCP.Text = "0"
            lblPrecioColonia.Text = "0"

            If Not busquedaColonia Then
                If Not busquedaGrid Then

                    With mClassBuscaColonia
                        If txtColonia.Text.Length > 0 Then
                            ' A substring LIKE search over active colonias joined to their postal
                            ' code and city. The id and branch columns are hidden but kept for the
                            ' selection.
                            .LlenarGrid(cnx.DataTable(" SELECT ID_COLONIA as NUM,c.id_sucursal/*C.ID_CPSUCURSAL*/,UPPER(NOMBRE) AS COLONIA, CI.CIUDAD, CP FROM colonia C " & _
                                                      " INNER JOIN CP ON (CP.ID_CP = C.ID_CP AND CP.ID_SUCURSALALTA = C.ID_CPSUCURSAL) " & _
                                                      " INNER JOIN ciudad ci on (ci.id_ciudad = cp.id_ciudad) " & _
                                                      " WHERE C.STATUS=1 and NOMBRE LIKE '%" & MySqlHelper.EscapeString(Trim(txtColonia.Text)) & "%' /*and ci.id_ciudad='" & cmbLocalidad.SelectedValue & "'*/; "))
                            .m_DataGridView.Columns(0).Visible = False
                            .m_DataGridView.Columns(1).Visible = False
                            .showList()
                        Else
                            ' Emptying the box clears the same values again and opens no list.
                            lbIDColonia.Text = ""
                            lbIDColSuc.Text = ""
                            txtCP.Text = "0"

                        End If
                    End With
                End If
            End If
            busquedaColonia = False
            busquedaGrid = False

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Reads COSTOENVIO for the colonia id currently in lbIDColonia, so it must run after that
    ''' label is set. Errors are logged under the txtColonia_TextChanged name.
    ''' </summary>
    Public Sub sbAsignarPrecioColonia()
        Try


            lblPrecioColonia.Text = cnx.DevolverCAMPO("ClassCliente", "SELECT COSTOENVIO FROM COLONIA WHERE ID_COLONIA = " & lbIDColonia.Text & ";")

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtColonia_TextChanged")
        End Try
    End Sub


    ''' <summary>
    ''' Pushes the label ids into cliente, runs its search, copies every result back into the form,
    ''' then clears cliente's variables. Results must therefore be read before
    ''' limpiaVariablesCliente.
    ''' </summary>
    Public Sub buscarCliente(Optional ByVal FolioRemoto As String = "", Optional ByVal operativosalidaregreso As String = "0", Optional ByVal nombreoperativo As String = "", Optional ByVal apellidooperativo As String = "", Optional ByVal ID_VentaWeb As String = "0")
        'persona  / empresa
        With cliente
            .id_cliente = Trim(lbIDCliente.Text)
            .id_clientesucursal = Trim(lbIDClienteSuc.Text)
            .id_clienteremoto = Trim(lbl_IDClienteremoto.Text)
            .formulario = Me.Name
            .BusquedaCliente(FolioRemoto, ID_VentaWeb)

            ' busquedaColonia is set before txtColonia is written below, so that assignment does
            ' not reopen the colonia list.
            busquedaColonia = .encontroColonia
            encontrado = .encontro
            busquedaGrid = .encontro
            ' A freshly loaded customer starts unmodified; later keypresses in the fields set
            ' actualizar again.
            actualizar = False

            txtTelefono.Text = .telefono   ' ID_TELEFONO TABLA PHONE

            ' In normal mode ("0") the stored name is shown; otherwise the operator name passed in
            ' replaces it.
            If operativosalidaregreso = "0" Then
                txtNombre.Text = .nombre  'VAR_NOMBRE
                txtApellido.Text = .apellido  'VAR_APELLIDO
            Else
                txtNombre.Text = nombreoperativo  'VAR_NOMBRE
                txtApellido.Text = apellidooperativo  'VAR_APELLIDO
            End If


            txtExtension.Text = .extension
            txtCalle.Text = .calle
            ' A remote customer's address arrives comma-separated in calle. For example,
            ' "JUAREZ,12,CENTRO" gives calle JUAREZ, numero 12 and colonia CENTRO. Two parts leave
            ' colonia as it was, one part puts "." in numero and colonia, and parts beyond the
            ' third are ignored.
            If Not lbl_IDClienteremoto.Text = "" Then

                Dim separarstring As String() = txtCalle.Text.Split(",")
                If Not separarstring.Length = 1 Then
                    If separarstring.Length = 2 Then
                        txtNumero.Text = separarstring(1)
                        txtCalle.Text = separarstring(0)
                    Else
                        txtNumero.Text = separarstring(1)
                        txtCalle.Text = separarstring(0)
                        txtColonia.Text = separarstring(2)
                    End If
                Else
                    txtNumero.Text = "."
                    txtColonia.Text = "."
                End If

            Else
                txtNumero.Text = .numero
                txtCalle.Text = .calle
                txtColonia.Text = .colonia

            End If


            txtnumInt.Text = .num_interior
            lbIDColonia.Text = .id_colonia
            lbIDColSuc.Text = .id_coloniasucursal
            txtCP.Text = .codigopostal
            lblPrecioColonia.Text = .preciocolonia
            cmbLocalidad.SelectedValue = .localidad
            txtDetalles.Text = .detalles.ToUpper
            txtComentarios.Text = .comentario.ToUpper

            ' The labels are rewritten from cliente after the search, so the ids shown may differ
            ' from those passed in.
            lbIDCliente.Text = .id_cliente
            lbl_IDClienteremoto.Text = .id_clienteremoto
            lbIDClienteSuc.Text = .id_clientesucursal
            horaCierreSucursal = .horaCierreSucursal

            ' When a sale id is present, the branch combo follows that sale's branch and
            ' busquedaGrid is set. Otherwise llenarSucursalQueCorresponde picks the branch.
            If Not Trim(lblD_Venta.Text) = "" Then
                busquedaGrid = True
                cmbSucursales.SelectedValue = lbIDVentaSuc.Text
            Else
                llenarSucursalQueCorresponde()
            End If
            .limpiaVariablesCliente()

            ' A found customer jumps straight to the charge button; otherwise the user continues
            ' filling in the address.
            If encontrado = True Then
                btnCobrar.Focus()
            Else
                txtExtension.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the selected colonia's ids to fill the postal code, locality, branch and closing hour,
    ''' then clears cliente's variables.
    ''' </summary>
    Public Sub BuscarCP()
        With cliente
            .id_colonia = lbIDColonia.Text
            .id_coloniasucursal = lbIDColSuc.Text
            .BuscarCP()
            txtCP.Text = .codigopostal
            cmbLocalidad.SelectedValue = .localidad

            cmbSucursales.SelectedValue = .idSucursal
            horaCierreSucursal = .horaCierreSucursal
            .limpiaVariablesCliente()
        End With

    End Sub
#End Region

#Region "TEXTCHANGED"
    Private Sub btnLimpiarCliente_Click(sender As Object, e As EventArgs) Handles btnLimpiarCliente.Click
        limpiaDatosCliente()
        ' Focus moves on only if the phone still has the 6 characters BusquedaCliente requires.
        If Trim(txtTelefono.Text).Length >= 6 Then
            txtExtension.Focus()
        End If

    End Sub

#End Region

End Class
